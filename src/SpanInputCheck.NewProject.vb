' Resets every module-level project value to a blank starting state for a new project: flags,
' per-span arrays, load arrays, support arrays, block arrays and scalar settings are set to zero,
' False or empty strings. NewProjectFmwkZeros and NewProjectCompositeZeros are called partway
' through, before the block arrays and before the load factors are cleared. The stage "changed"
' flags are set to True rather than cleared. Any runtime error is sent to one handler, which
' either returns quietly or reports the error and calls SaveProject.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module SpanInputCheck


    Public Sub NewProject()

        ' From here on, any runtime error jumps to error_handler, so a failure partway through
        ' leaves the values before it reset and those after it untouched.
        On Error GoTo error_handler
        Dim i As Short

        FileManagement.ProjectPath = ""

        ChosenMeshSize = ""

        StageIViewed = False
        StageIIViewed = False


        MsgBoxDisplayed = False

        ' These are set True, not False, so each input stage (span, formwork, composite) counts as
        ' changed for the new project, while CompDesDone marks composite design as not yet done.
        SpanInputChanged = True
        FmwkInputChanged = True
        CompInputChanged = True
        CompDesDone = False


        'Clear Span properties
        For i = 1 To 10
            ' Per-span arrays are cleared for indices 1 to 10 only, and index 0 is never written
            ' here; numeric entries become 0, string entries "" and Wheel False.
            SpanLength(i) = 0
            SlabDepth(i) = 0
            RHSDeckEnd(i) = 0
            LHSDeckOverhang(i) = 0
            RHSDeckOverhang(i) = 0
            FmwkDefLimit(i) = 0
            MaxFmwkDef(i) = 0
            ConcDens(i) = 0
            ReoAllow(i) = 0
            StackdMat(i) = 0
            SuperDeadLoad(i) = 0
            ImposedLoad(i) = 0
            ConcStrength(i) = 0
            SlabDefCriterion(i) = ""
            ImpLoadDefLimit(i) = 0
            ImpLdDefLimit2(i) = 0
            SlabDefLimit(i) = 0
            ShortTermFac(i) = 0
            LongTermFac(i) = 0
            kcs(i) = 0
            CombFac(i) = 0
            NegReoArea(i) = 0
            NegReoStrength(i) = 0
            NegReoDuctility(i) = ""
            NegReoCentre(i) = 0
            NegReoEffLHS(i) = 0
            NegReoEffRHS(i) = 0
            FERArea(i) = 0
            FERStrength(i) = 0
            PosReoArea(i) = 0
            PosReoStrength(i) = 0
            PosReoDuctility(i) = ""
            PosReoEffDepth(i) = 0
            PosReoEffLHS(i) = 0
            PosReoEffRHS(i) = 0
            TopDefReoArea(i) = 0
            TopDefReoCentre(i) = 0
            SpanMeshSize(i) = ""
            SpanLoad(i) = 0
            ConcreteWeight(i) = 0
            NoofProps(i) = 0
            FmwkEffSpan(i) = 0
            Wheel(i) = False
            SpanMeshSize(i) = ""
            MidspanMoment(i) = 0
            MidspanMomkcs(i) = 0
            AstnegLHS(i) = 0
            AstnegRHS(i) = 0

        Next i

        'Clear Point Loads and Zero Load Array
        For i = 1 To 10
            ' All four load-type flags go False for each of indices 1 to 10, so no slot is left
            ' marked as any kind of load.
            PointLoad(i) = False
            MovingLoad(i) = False
            LineLoad(i) = False
            StaticLoad(i) = False
            PointLoadValue(i) = 0
            xcoordinate(i) = 0
            LoadClass(i) = ""
            LoadWidth(i) = 0
            LoadLength(i) = 0
            LoadArea(i) = 0
            StartPoint(i) = 0
            EndPoint(i) = 0
            LineLoadWidth(i) = 0
            Linearea(i) = 0
            MovLdAnalPos(i) = 0
        Next i


        'Clear the support widths
        For i = 1 To 11
            ' This loop runs to 11, one past the span and load loops, so entry 11 of each support
            ' array is also cleared.
            SupportWidth(i) = 0
            RHSSupportWidth(i) = 0
            BandBeamDepth(i) = 0
            IntEndSup(i) = 0
        Next
        ' With the count at 0 and PointLoadExists False, the point-load arrays cleared above hold
        ' no active entries.
        NoofPointloads = 0
        PointLoadExists = False
        AuditPrint = False
        CompAuditPrint = False
        FmwkAuditPrint = False


        ' Scalar settings are reset by type: numeric ones to 0, text ones to "" and the Boolean
        ' move flags to False.
        NoofSpans = 0
        BandBeam = 0
        Coating = 0
        HPPlusExtra = 0
        IntEndContinuity = 0
        FrameType = ""
        Mew = 0
        Hr = 0
        DesignStandard = ""
        DesignStandardChange = 0
        Standard = ""
        Usage = ""
        Exposure = ""
        DuctileMesh = ""
        CompDesMtd = ""
        ChosenMeshSize = ""
        FlexCrackControl = 0
        DeckIncluded = 0
        AnalysisOpt = 0
        StackdMatPos = 0
        txtNoofSpans = 0
        n = 0
        ProjectName = ""
        BMT = 0
        FireResPeriod = 0
        FireSlabDepth = 0
        ProvProp = 0
        PropType = 0
        PropPosChange = 0
        PropFrameWidth = 0
        WetConcRes = 0
        PropSpacing = 0
        ProvPonding = 0
        PropWidth = 0
        MomRedist = 0
        CheckedSpanInfo = 0
        CheckedFmwk = 0
        CheckedComp = 0
        CheckedReo = 0
        CheckedPtLoad = 0
        XCount = 0
        RibAttach = 0
        PrintSpanInfo = 0
        PrintFmwkInfo = 0
        PrintCompSlabInfo = 0
        PrintReoInfo = 0
        PrintInputData = 0
        PrintFmwkAnal = 0
        PrintFmwkDes = 0
        PrintFmwkAudit = 0
        PrintCompAnal = 0
        PrintCompDesGraph = 0
        PrintCompDesTable = 0
        PrintCompDesAudit = 0
        ExistingProject = 0
        NewSpanInfo = 0
        NewFmwkInfo = 0
        NewCompInfo = 0
        NewReoInfo = 0
        NewPtLdInfo = 0
        ReAnalyse = 0
        AnalFormStart = 0
        AnalFormStartSlab = 0
        NoofBlocks = 0
        StiffBearingEnd = 0
        StiffBearingInt = 0
        IdeckSingle = 0
        IdeckCont = 0
        Ideck = 0
        SelfwtDeck = 0
        A = 0
        B = 0
        C = 0
        ' Only element 1 of DesignOK is reset here.
        DesignOK(1) = 0
        MPosCap = 0
        ShrinkReoRedist = 0
        ShrinkReoFire = 0
        MoveProps = False
        MovePropsThisTime = False

        CrackControl = ""
        CrackControlReoPos = ""
        ThisLocation = 0
        ReoQuickChoice = False

        NewProjectFmwkZeros()
        Dim Ycount, BlockIndex As Short
        ' The nested loops clear a 5 by 11 grid, so 55 entries in each of BlockSupportWidth and
        ' BlockBearing.
        For BlockIndex = 1 To 5
            For Ycount = 1 To 11
                BlockSupportWidth(BlockIndex, Ycount) = 0
                BlockBearing(BlockIndex, Ycount) = 0
            Next Ycount
        Next BlockIndex

        NewProjectCompositeZeros()
        ' These load factors and drawing scales are reset after the composite zeroing call runs.
        W1C = 0
        W2C = 0
        W3C = 0
        LiveLoadFac = 0
        DeadLoadFacMax = 0
        DeadLoadFacMin = 0
        ScaleDrawLength = 0
        ScaleDrawHeight = 0
        AnalFormStart = 0
        AnalFormStartSlab = 0
        Exit Sub
error_handler:
        'Cancel was selected
        If VB.ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If

        ' Any other error shows its message text, then a second advice message, and SaveProject
        ' runs once both boxes are dismissed.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

End Module
