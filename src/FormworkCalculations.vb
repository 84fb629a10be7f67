Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Double

Partial Module FormworkCalculations
    Public savedthisblock As Integer = 0

    Dim AddSpan As Short

    Dim Num As Short
    Public TRY_Renamed As Double

    Dim HPPlusFac As Short

    Public CheckStrength As Short
    Public TryAgain As Short

    Public pi As Double
    Public ReAnalyse As Short

    Public IdeckSingle As Double
    Public IdeckCont As Double
    Public IdeckPlusSingle As Double
    Public IdeckSingleMin As Double
    Public IdeckContMin As Double
    Public IdeckPlusCont As Double

    Public Ideck As Double
    Public IdeckPlus As Double

    Public SelfwtDeck As Single
    Public SelfwtDeckPlus As Single
    Dim MaxNoofSpansInBlock As Short

    Dim FactorSelfWt As Single
    Dim FactorConcWt As Single
    Dim FactorStackedMaterial As Single
    Dim FactorConcHeap As Single
    Dim FactorLiveLoad As Single

    Public TryCancel As Boolean = False
    Public IsCantilever As Short
    Public A As Single
    Public B As Single
    Public C As Single
    Public LoadStart As Single
    Public LoadEnd As Single
    Public PropPosChange As Short
    Public SlopeLHS As Double
    Public SlopeRHS As Double
    Public WC As Single
    Public LC As Single
    Public P1C As Single
    Public P2C As Single
    Public R1C As Single
    Public M1C As Single
    Public M2C As Single
    Public D As Double
    Public pconst As Double
    Public q As Double
    Public r As Double
    Public Theta As Double
    Public Delta As Double
    Public Delta1 As Double
    Public x1 As Double
    Public x2 As Double
    Public x3 As Double
    Public y1 As Double
    Public y2 As Double
    Public y3 As Double
    Public w As Double
    Public L As Double
    Public C1 As Double
    Public C2 As Double
    Public wprevious As Double
    Public Lprevious As Double
    Public C1previous As Double
    Public wnext As Double
    Public Lnext As Double
    Public C1next As Double
    Public Deflection1 As Double
    Public Deflection2 As Double
    Public Deflection3 As Double
    Public Deflection4 As Double
    Public AC As Double
    Public BC As Double
    Public CC As Double
    Public DC As Double
    Public Ec As Double
    Public fc As Double
    Public CC1 As Double
    Public CC2 As Double
    Public CC3 As Double
    Public CC4 As Double
    Public CC5 As Double
    Public CC6 As Double
    Public ESteel As Double
    'Refer to manual for beam calculations.
    '-----------------------END OF 1ST PART OF SPECIAL PROP/SLAB PROGRAM................

    Public Brochure As Short
    Public MPosCap As Single
    Public TooManySpans As Short

    Public FactorReac As Single

    Dim ChangedSpans As Short
    Dim MPosCapStackdMat As Single
    Dim MNegCapStackdMat As Single
    Dim SFCapStackdMat As Single
    Dim REndCapStackdMat As Single
    Dim RIntCapStackdMat As Single
    Dim PhiPosCapStackdMat As Single
    Dim ConstNegmomReacStackdMat As Single
    Dim MNegCap As Single
    Dim SFCap As Single
    Dim REndCap As Single
    Dim RIntCap As Single
    Dim PhiPosCap As Single
    Dim PhiIntEndCont As Single
    Dim ConstNegmomReac As Single
    Dim ConstNegmomShear As Single
    Dim Quantity As Single
    Dim Allowable As Single

    ''' <summary>
    ''' Fixed bounds of 0 to 10 per block. Support arrays have one extra column because a block of n
    ''' spans has n + 1 supports.
    ''' </summary>
    Public PrevBlockSpan(10, 10) As Double
    Public PrevSupportWidth(10, 11) As Single
    Public PrevSlabDepth(10, 10) As Single
    Public PrevBlockBearing(10, 11) As Single
    Public PrevNoofProps(10) As Integer
    Public PrevOriginalSpanNo(10, 10) As Integer
    Public PrevNoofSpans(10) As Integer
    Public NewConcWt(10, 10) As Double
    Public IdeckDef(10, 10) As Double
    Public SpanLoad(10) As Short
    Public ConcreteWeight(10) As Single
    Public OldConcWt(10, 10) As Single
    Public MaxDef(10, 10) As Double
    Public MinDef(10, 10) As Double
    Public Deflection(10, 10) As Double
    Public NegMomDefLHS(10, 10) As Double
    Public NegMomDefRHS(10, 10) As Double
    Public ShearDefLHS(10, 10) As Double
    Public ShearDefRHS(10, 10) As Double
    Public wDef(10, 10) As Single
    Public w1cDef(10, 10) As Single
    Public w2cDef(10, 10) As Single
    Public w3cDef(10, 10) As Single
    Public DesignOK(10) As Short
    Public SlopeLHSLoad(10) As Double
    Public SlopeRHSLoad(10) As Double
    Public SlopeLHSMomLHS(10) As Double
    Public SlopeLHSMomRHS(10) As Double
    Public SlopeRHSMomLHS(10) As Double
    Public SlopeRHSMomRHS(10) As Double
    Public I1C(10) As Double
    Public I2C(10) As Double
    Public I3C(10) As Double
    Public FEMLHS(10) As Double
    Public FEMRHS(10) As Double
    Public BalancedMomentLHS(10, 10) As Double
    Public BalancedMomentRHS(10, 10) As Double
    Public NegativeMomentLHS(10, 10) As Double
    Public NegativeMomentRHS(10, 10) As Double
    Public IBS(10, 5) As Single
    Public xBS(10, 5) As Single
    Public FmwkOK(10, 10) As Short
    Public FmwkFail(10, 10) As String
    Public NoofProps(10) As Short
    Public NoofEdgeProps(10) As Short
    Dim ProppedThisTime(10) As Short
    Dim MomReac1(10, 11) As Single
    Dim MomReac2a(10, 11) As Single
    Dim MomReac2b(10, 11) As Single
    Dim MaxShear1(10, 11) As Single
    Dim MaxShear2a(10, 11) As Single
    Dim MaxShear2b(10, 11) As Single
    Dim SupportOK(11) As Short
    Dim HPPlusAllSpans(10) As Short

    ''' <summary>
    ''' Splits the job's spans into blocks. A new block starts after a deck end whose internal end
    ''' is propped or unsupported.
    ''' </summary>
    Public Sub CalcNoofBlocks()

        'New method for calculating blocks.
        'Formwork design checks are done on a block by block basis. Each time
        'we look at a backspan with its forespans... or a backspan-continuous
        'backspan... etc.

        Dim SpanNum As Short
        On Error GoTo ErrorHandler

        ' Runs before counting, and the save and move prop flags are cleared along with it.
        ErasingArraysFormwork()
        SavedProps = False
        MoveProps = False

        ' Block 1 always exists, so a job with no deck ends forms a single block holding every
        ' span.
        NoofBlocks = 1
        SpansInBlock(NoofBlocks) = 0
        For SpanNum = 1 To NoofSpans
            ' A block ends only at a span whose RHS is a deck end, is not the last span, and whose
            ' following internal end is propped or is continuous without support. That span stays
            ' in the current block and the next block starts empty. For example, 5 spans with a
            ' propped deck end at span 2 give blocks of 2 and 3 spans.
            If SpanNum < NoofSpans And RHSDeckEnd(SpanNum) = 1 Then
                'RHS end of this span is deck overhang.....
                If IntEndContinuity = 0 Or (IntEndContinuity = 1 And IntEndSup(SpanNum + 1) = 0) Then
                    'Internal end is propped... or, internal end continuous but not supported.
                    'Internal end cont but not supported is treated like a propped end. Make new block........
                    SpansInBlock(NoofBlocks) = SpansInBlock(NoofBlocks) + 1
                    NoofBlocks = NoofBlocks + 1
                    SpansInBlock(NoofBlocks) = 0
                Else
                    'Internal end is continuous... and is supported. -- Same block...
                    SpansInBlock(NoofBlocks) = SpansInBlock(NoofBlocks) + 1
                End If
            Else
                'Either not end of job, or deck if Internal end.... in these cases same block.
                SpansInBlock(NoofBlocks) = SpansInBlock(NoofBlocks) + 1
            End If
        Next SpanNum

        ' Called only after NoofBlocks and every SpansInBlock count are final.
        ReDimensioningArraysFmwk()

        Exit Sub

ErrorHandler:
        ' Cancelling is matched on the exact error text. Any other error is shown and the project
        ' is saved before returning.
        If ErrorToString() = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString())
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        FileManagement.SaveProject()
    End Sub

    ''' <summary>
    ''' Works out each span's effective formwork span, its LHS and RHS bearings, and the edge props
    ''' needed. It then copies these into the block arrays using the block layout from
    ''' CalcNoofBlocks.
    ''' </summary>
    Public Sub CalcFmwkEffSpans()

        Dim SpanNum As Short
        Dim SpanNum2 As Short
        Dim BlockNum As Short
        Dim SpacePropped As Short

        On Error GoTo ErrorHandler

        BlockNum = 1
        SpanNum2 = 1
        For SpanNum = 1 To NoofSpans
            ' Prop counts are rebuilt from zero for every span on each run, so counts from an
            ' earlier run are never carried over.
            NoofEdgeProps(SpanNum) = 0
            SpacePropped = 0 'Used to check for bad situation in database where space between spans
            'is wide enough for prop - but spans have zero bearing onto it
            'will cause bearing to be zero in next 'if' statement. Hence, effective...
            'span is the same as the true span length -- in this case.

            BearingLHS(SpanNum) = SupportWidth(SpanNum) / 2
            ' For the first span this reads element 0, so RHSDeckEnd must have a zero index, and
            ' the value held there decides whether this branch runs.
            If RHSDeckEnd(SpanNum - 1) = 1 Then
                ' A supported, continuous internal end on HPPlusExtra decking keeps the plain half
                ' support width as bearing, and no overhang adjustment is made.
                If HPPlusExtra = 1 And IntEndContinuity = 1 And IntEndSup(SpanNum) = 1 Then
                    BearingLHS(SpanNum) = SupportWidth(SpanNum) / 2
                Else
                    ' The overhang adjustment only happens when half the support width exceeds the
                    ' overhang. It then sets the bearing to half the support plus half the
                    ' overhang.
                    If BearingLHS(SpanNum) > (SupportWidth(SpanNum) / 2 + LHSDeckOverhang(SpanNum)) / 2 Then
                        'Changed to align with DUPLEX 3.5.
                        BearingLHS(SpanNum) = SupportWidth(SpanNum) / 2 + LHSDeckOverhang(SpanNum) / 2
                    End If
                End If
            End If
            ' Clear span between support faces, before any bearing is added. For example, a span
            ' of 3000 with supports of 100 and 200 gives 3000 - 50 - 100 = 2850.
            FmwkEffSpan(SpanNum) = SpanLength(SpanNum) - SupportWidth(SpanNum) / 2 - SupportWidth(SpanNum + 1) / 2
            ' Zero bearing with no support means the span's LHS rests on nothing, so the effective
            ' span is the true span length.
            If BearingLHS(SpanNum) = 0 And SupportWidth(SpanNum) = 0 Then
                FmwkEffSpan(SpanNum) = SpanLength(SpanNum)
            End If

            ' Flags the case so that no bearing is added to the true span length below.
            If BearingLHS(SpanNum) = 0 And SupportWidth(SpanNum) = 0 Then
                SpacePropped = 1
            End If

            '*****For Won't fit RHS; HPC; LV; PT...
            BearingRHS(SpanNum) = SupportWidth(SpanNum + 1) / 2
            If RHSDeckEnd(SpanNum) = 1 Then
                If HPPlusExtra = 1 And IntEndContinuity = 1 And IntEndSup(SpanNum + 1) = 1 Then
                    BearingRHS(SpanNum) = SupportWidth(SpanNum + 1) / 2
                Else

                    If BearingRHS(SpanNum) > (SupportWidth(SpanNum + 1) / 2 + RHSDeckOverhang(SpanNum)) / 2 Then
                        'Changed to align with DUPLEX 3.5.
                        BearingRHS(SpanNum) = SupportWidth(SpanNum + 1) / 2 + RHSDeckOverhang(SpanNum) / 2
                    End If
                End If
            End If

            ' Bearings are added only when the LHS has some support or bearing.
            If SpacePropped = 0 Then
                'Presumably for won't fit RHS and HPC at internal ends??
                'If this one applied also to LV and PT at internal ends....?? - then a problem!
                'Add bearings to effective span...
                If BearingLHS(SpanNum) + BearingRHS(SpanNum) > 55 Then
                    FmwkEffSpan(SpanNum) = FmwkEffSpan(SpanNum) + 55
                Else

                    'Add bearings onto the rhs of this span - regardless of steel or prop.
                    FmwkEffSpan(SpanNum) = FmwkEffSpan(SpanNum) + BearingLHS(SpanNum) + BearingRHS(SpanNum)
                End If

            End If

            ' An unsupported RHS end resets the effective span to the true span length. This
            ' replaces any bearing already added above, so this check must stay after the bearing
            ' addition.
            If BearingRHS(SpanNum) = 0 And SupportWidth(SpanNum + 1) = 0 Then
                'RHS end of this span is not supported by either a prop or steel.
                FmwkEffSpan(SpanNum) = SpanLength(SpanNum)
            End If

            BlockSpan(BlockNum, SpanNum2) = FmwkEffSpan(SpanNum)
            BlockSlabDepth(BlockNum, SpanNum2) = SlabDepth(SpanNum)

            ' BlockBearing and BlockSupportWidth hold full widths, twice the half bearing, indexed
            ' by support rather than by span. Support SpanNum2 + 1 of one span is support SpanNum2
            ' of the next span in the block, so the next span's LHS values overwrite this span's
            ' RHS values.
            BlockBearing(BlockNum, SpanNum2) = BearingLHS(SpanNum) * 2
            BlockBearing(BlockNum, SpanNum2 + 1) = BearingRHS(SpanNum) * 2

            BlockSupportWidth(BlockNum, SpanNum2) = SupportWidth(SpanNum)
            BlockSupportWidth(BlockNum, SpanNum2 + 1) = SupportWidth(SpanNum + 1)

            If IntEndSup(SpanNum) = 1 Then
                BlockSupIntEndCont(BlockNum, SpanNum2) = 1
            Else
                BlockSupIntEndCont(BlockNum, SpanNum2) = 0
            End If

            If IntEndSup(SpanNum + 1) = 1 Then
                BlockSupIntEndCont(BlockNum, SpanNum2 + 1) = 1
            Else
                BlockSupIntEndCont(BlockNum, SpanNum2 + 1) = 0
            End If

            ' The total prop count here includes every edge prop counted below.
            NoofProps(SpanNum) = 0

            ' A bearing under 12.5 on a real support counts as "won't fit". An edge prop is added,
            ' and the prop width (50 when PropWidth is 0) replaces both the bearing and the
            ' support width at that end.
            If BearingLHS(SpanNum) < 12.5 And SupportWidth(SpanNum) > 0 Then
                'won't fit LHS
                NoofProps(SpanNum) = NoofProps(SpanNum) + 1
                NoofEdgeProps(SpanNum) = NoofEdgeProps(SpanNum) + 1

                If PropWidth = 0 Then
                    BlockBearing(BlockNum, SpanNum2) = 50
                    BlockSupportWidth(BlockNum, SpanNum2) = 50

                Else
                    BlockBearing(BlockNum, SpanNum2) = PropWidth
                    BlockSupportWidth(BlockNum, SpanNum2) = PropWidth
                End If

                ' Only checked once the LHS already needs a prop. The RHS has no support and too
                ' little bearing, so a second prop is counted for the far end.
                If BearingRHS(SpanNum) < 12.5 And SupportWidth(SpanNum + 1) = 0 Then
                    'Prop on RHS beyond LHS prop.
                    NoofProps(SpanNum) = NoofProps(SpanNum) + 1
                    NoofEdgeProps(SpanNum) = NoofEdgeProps(SpanNum) + 1

                    If PropWidth = 0 Then
                        BlockBearing(BlockNum, SpanNum2 + 1) = 50
                        BlockSupportWidth(BlockNum, SpanNum2 + 1) = 50

                    Else
                        BlockBearing(BlockNum, SpanNum2 + 1) = PropWidth
                        BlockSupportWidth(BlockNum, SpanNum2 + 1) = PropWidth
                    End If
                End If
            End If

            ' Requires SupportWidth = 0, so it cannot overlap the "won't fit LHS" check, which
            ' needs a positive support width.
            If BearingLHS(SpanNum) = 0 And SupportWidth(SpanNum) = 0 And RHSDeckEnd(SpanNum) = 1 Then
                'Check for common situation found during testing... when prop at commencement of deck overhang...
                NoofProps(SpanNum) = NoofProps(SpanNum) + 1
                NoofEdgeProps(SpanNum) = NoofEdgeProps(SpanNum) + 1
                If PropWidth = 0 Then
                    BlockBearing(BlockNum, SpanNum2) = 50
                    BlockSupportWidth(BlockNum, SpanNum2) = 50

                Else
                    BlockBearing(BlockNum, SpanNum2) = PropWidth
                    BlockSupportWidth(BlockNum, SpanNum2) = PropWidth
                End If

            End If


            'Now RHS end of span, from last span...
            If BearingRHS(SpanNum) < 12.5 And SupportWidth(SpanNum + 1) > 0 Then
                'RHS end - won't fit.
                NoofProps(SpanNum) = NoofProps(SpanNum) + 1
                NoofEdgeProps(SpanNum) = NoofEdgeProps(SpanNum) + 1

                If PropWidth = 0 Then
                    BlockBearing(BlockNum, SpanNum2 + 1) = 50
                    BlockSupportWidth(BlockNum, SpanNum2 + 1) = 50
                Else
                    BlockBearing(BlockNum, SpanNum2 + 1) = PropWidth
                    BlockSupportWidth(BlockNum, SpanNum2 + 1) = PropWidth
                End If

                If BearingLHS(SpanNum) < 12.5 And SupportWidth(SpanNum) = 0 Then
                    'Prop on LHS beyond RHS prop.
                    NoofProps(SpanNum) = NoofProps(SpanNum) + 1
                    NoofEdgeProps(SpanNum) = NoofEdgeProps(SpanNum) + 1
                    If PropWidth = 0 Then
                        BlockBearing(BlockNum, SpanNum2) = 50
                        BlockSupportWidth(BlockNum, SpanNum2) = 50

                    Else
                        BlockBearing(BlockNum, SpanNum2) = PropWidth
                        BlockSupportWidth(BlockNum, SpanNum2) = PropWidth
                    End If
                End If
            End If

            ' Mirror of the LHS check above. It looks at the previous span's deck end, because a
            ' deck overhang on span SpanNum - 1 ends at this span's LHS.
            If BearingRHS(SpanNum) = 0 And SupportWidth(SpanNum + 1) = 0 And RHSDeckEnd(SpanNum - 1) = 1 Then
                'Check for common situation found during testing... when prop at commencement of deck overhang...
                NoofProps(SpanNum) = NoofProps(SpanNum) + 1
                NoofEdgeProps(SpanNum) = NoofEdgeProps(SpanNum) + 1
                If PropWidth = 0 Then
                    BlockBearing(BlockNum, SpanNum2 + 1) = 50
                    BlockSupportWidth(BlockNum, SpanNum2 + 1) = 50
                Else
                    BlockBearing(BlockNum, SpanNum2 + 1) = PropWidth
                    BlockSupportWidth(BlockNum, SpanNum2 + 1) = PropWidth
                End If

            End If

            ' SpansInBlock comes from CalcNoofBlocks, which must run first. SpanNum2 is not
            ' advanced after the last span of the job, so it ends as that span's position in the
            ' final block.
            If SpanNum2 = SpansInBlock(BlockNum) And SpanNum < NoofSpans Then
                'new block required - because reached last span in block, and
                'haven't reached last span in job.
                BlockNum = BlockNum + 1
                SpanNum2 = 1
            Else
                'Same block (or last block)
                If SpanNum < NoofSpans Then
                    SpanNum2 = SpanNum2 + 1
                End If
            End If

        Next SpanNum

        Exit Sub
ErrorHandler:
        ' Same handling as in CalcNoofBlocks: a cancel exits quietly, and any other error is shown
        ' before the project is saved.
        If ErrorToString() = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString())
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        FileManagement.SaveProject()
    End Sub


End Module
