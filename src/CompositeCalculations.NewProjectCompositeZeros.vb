Option Strict Off
Option Explicit On

Partial Module CompositeCalculations

    'layer thickness


    'Deflection load calculations - Thesis 5.4

    'second moment of area and modulus of elasticity of slab and beam

    'deflection variables




    'Calling in control variables for A2-2 and A2-3 design

    'Variables to called in for displaying continuous composite deck images

    'New 12-6-2007


    'New 2-8-2012


    ''' <summary>
    ''' Resets every composite slab result this module holds so a new project starts from zero. The
    ''' arrays are erased first and rebuilt only when NoofSpans is above zero. The loops below then
    ''' write zero to every index they reach, so the lengths set by ReDimensioningArraysComposite
    ''' must cover each of those indices.
    ''' </summary>
    Sub NewProjectCompositeZeros()

        'Variables must be zeroed out for a new project, but old variables can not be
        'zeroed out prior to the user having the opporunity to save any changes that may
        'be required.  Therefore, the variables must be zeroed out when the user
        'starts a new project rather as part of the declarations of the variables
        'as the variables take on the values of the most recent data previously input
        'This programme was easy to write, but simply takes a long time to process
        'which explains the increased delay with each new project but as this
        'programming tool is easy to use, the nuisance factor to the user is slight
        On Error GoTo Err_Handler

        'removes all variables ad arrays from the RAM of the computer
        ErasingArraysComposite()

        'creates new empty arrays
        If NoofSpans > 0 Then ReDimensioningArraysComposite()

        'set all variables to zero
        Layer = 0
        ' Layer and Temperature are single values, so they are reset whatever the span count is.
        Temperature = 0
        ' Temp and FireDist are cleared for the fixed indices 1 to 14 whatever the span count is,
        ' so both must hold at least 15 elements once redimensioned.
        For n = 1 To 14
            Temp(n) = 0
            FireDist(n) = 0
        Next

        ' Per-span arrays are indexed 1 to NoofSpans, and index 0 is not written here. With
        ' NoofSpans = 0 this loop and the span loops below do nothing.
        For n = 1 To NoofSpans

            ISlab(n) = 0
            IeffSlab(n) = 0
            SlabWt(n) = 0
            SlabDeadLoad1(n) = 0
            SlabDeadLoad2(n) = 0
            SlabDeadLoad3(n) = 0
            SlabDefLoad1(n) = 0
            SlabDefLoad2(n) = 0
            SlabDefLoad3(n) = 0

            ChangeDist1(n) = 0
            ChangeDist2(n) = 0
            PosMomCCS(n) = 0
            PosMomCapCCS(n) = 0
            PosMomDefCCS(n) = 0
            PosMomDefCapCCS(n) = 0
            MaxSlabNegMomLHS(n) = 0
            MaxSlabNegMomRHS(n) = 0
            MaxSlabDesNegMomLHS(n) = 0
            MaxSlabDesNegMomRHS(n) = 0
            MaxSlabDesShearLHS(n) = 0
            MaxSlabDesShearRHS(n) = 0
            MaxShearBondLHS(n) = 0
            MaxShearBondRHS(n) = 0
            MaxSlabShearLHS(n) = 0
            MaxSlabShearRHS(n) = 0
            MaxSlabPosMom(n) = 0
            MinSlabPosMom(n) = 0
            MaxSlabNegMomRedistLHS(n) = 0
            MaxSlabNegMomRedistRHS(n) = 0
            MaxSlabShearRedistLHS(n) = 0
            MaxSlabShearRedistRHS(n) = 0
            MaxSlabDesNegMomRedistLHS(n) = 0
            MaxSlabDesNegMomRedistRHS(n) = 0
            MaxSlabDesShearRedistLHS(n) = 0
            MaxSlabDesShearRedistRHS(n) = 0
            MaxSlabPosMomRedist(n) = 0
            MinSlabPosMomRedist(n) = 0

            'adding deflection load calcuations
            LoadLHSSpanNegMomLHS(n) = 0
            LoadSpanNegMomLHS(n) = 0
            LoadRHSSpanNegMomRHS(n) = 0
            LoadSpanNegMomRHS(n) = 0

            LoadLHSSpanShearLHS(n) = 0
            LoadSpanShearLHS(n) = 0
            LoadRHSSpanShearRHS(n) = 0
            LoadSpanShearRHS(n) = 0

            LoadSpanPosMom(n) = 0

            ShearSlabLHSPosMom(n) = 0
            ShearSlabRHSPosMom(n) = 0
            NegMomLHSPosMom(n) = 0
            NegMomRHSPosMom(n) = 0

            ISlab1(n) = 0
            ISlab2(n) = 0
            ISlab3(n) = 0
            ESlab(n) = 0
            FdefSlab1(n) = 0
            FdefSlab2(n) = 0
            FdefSlab3(n) = 0

            'deflection variables
            SlabDeflection(n) = 0
            MaxSlabDef(n) = 0
            MinSlabDef(n) = 0
            wSlabDef(n) = 0
            C1SlabDef(n) = 0
            C2SlabDef(n) = 0
            C3SlabDef(n) = 0
            C4SlabDef(n) = 0
            C5SlabDef(n) = 0
            C6SlabDef(n) = 0


            MinPosMomDiff(n) = 0
            MinPosMomDefDiff(n) = 0

            'input variables for design A2-2 and A2-3
            'tutorial input variable
            AsecLt(n) = 0
            AsecMod(n) = 0
            AsecStr(n) = 0

            ' These are cleared on the same span index as the arrays above, so they also need at
            ' least NoofSpans + 1 elements.
            AstnegLHS(n) = 0
            AstnegRHS(n) = 0
            AstNegMidspan(n) = 0

            MNegLHS(n) = 0
            MNegRHS(n) = 0
            VucLHS(n) = 0
            VucRHS(n) = 0

            AstPosFire(n) = 0

            MidspanMomkcs(n) = 0
        Next

        ' This uses the same span range as the loop above, so Asup and IBeam need at least
        ' NoofSpans + 1 elements as well.
        For n = 1 To NoofSpans

            Asup(n) = 0
            IBeam(n) = 0

        Next

        ' x is the second span index, used for the square load tables and the row-by-span tables
        ' below.
        Dim x As Short
        ' Each live and dead load table is square, span by span. With 4 spans, 4 x 4 = 16 entries
        ' are cleared in each table, at indices (1 to 4, 1 to 4).
        For n = 1 To NoofSpans
            For x = 1 To NoofSpans

                NegativeMomentLiveLoadLHS(n, x) = 0
                NegativeMomentLiveLoadRHS(n, x) = 0
                ShearForceLiveLoadLHS(n, x) = 0
                ShearForceLiveLoadRHS(n, x) = 0

                NegativeMomentDeadLoadLHS(n, x) = 0
                NegativeMomentDeadLoadRHS(n, x) = 0
                ShearForceDeadLoadLHS(n, x) = 0
                ShearForceDeadLoadRHS(n, x) = 0
            Next
        Next


        ' The first dimension of these tables runs past the span count to 2 * NoofSpans + 11 rows.
        ' With 3 spans, rows 1 to 17 are cleared for each of the 3 span columns. Every table in
        ' this loop, SlabLoad included, must be dimensioned at least that large, or the error
        ' handler is reached part way through.
        For n = 1 To ((2 * NoofSpans) + 11)
            For x = 1 To NoofSpans

                NegMomSlabLHS(n, x) = 0
                NegMomSlabRHS(n, x) = 0
                ShearSlabLHS(n, x) = 0
                ShearSlabRHS(n, x) = 0

                PosMomSlab(n, x) = 0


                'new variables 2-8-2012
                NegMomSlabRedistLHS(n, x) = 0
                NegMomSlabRedistRHS(n, x) = 0
                ShearSlabRedistLHS(n, x) = 0
                ShearSlabRedistRHS(n, x) = 0


                SlabLoad(n, x) = 0
            Next
        Next
        ' Leaves before the handler so that a normal run shows no message and does not save.
        Exit Sub
' Any runtime error above jumps here and the zeroing stops at that entry. Entries after it are not
' reset by this call.
Err_Handler:
        ' The error message text is compared here, not the error number, so this branch depends on
        ' ErrorToString returning exactly this wording. A cancel leaves without showing anything
        ' and without saving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' The error text is shown first, then the notice to contact the supplier, and only
            ' then is the project saved.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' The save runs with whatever was cleared before the error occurred.
            SaveProject()
            Exit Sub
        End If

    End Sub


End Module
