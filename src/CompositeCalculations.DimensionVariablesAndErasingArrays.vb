' Declares the private module-level arrays that all partial parts of CompositeCalculations share
' for their working values and results, and provides ErasingArraysComposite to reset that shared
' state. None of the arrays is given a size where it is declared, so each one is Nothing until
' code dimensions it with ReDim. ErasingArraysComposite sets CompDesDone to False and then returns
' almost every array to Nothing with Erase. It zeroes MidspanMoment and MaxSlabDef in place
' instead, so those two must already be allocated when it is called. After a reset, every erased
' array has to be dimensioned again before its elements are read or written.
#Region "Imports"

Imports JalroLia.SpanInputCheck

#End Region

Partial Module CompositeCalculations

#Region "Dimension Public Variables"

    ''' <summary>
    ''' Private module fields are visible in every partial declaration of CompositeCalculations, so
    ''' all parts of the module share one copy of each array. No size is given here, so indexing any
    ''' of these arrays before a ReDim throws a NullReferenceException.
    ''' </summary>
    Private AsecBarDia As Single()
    ''' <summary>
    ''' These arrays are Double while most of their neighbours are Single. A Double copied into a
    ''' Single element keeps only about seven significant digits, so 1234.56789 would be stored as
    ''' about 1234.568.
    ''' </summary>
    Private MinPosMomDiff() As Double
    Private MinPosMomDefDiff() As Double
    ''' <summary>
    ''' Each LHS/RHS pair is two independent arrays. Dimensioning one side does not size its
    ''' partner, and an index that is valid for one is only valid for the other if both were given
    ''' the same bounds.
    ''' </summary>
    Private AstNegBandBeamLHS As Double()
    Private AstNegBandBeamRHS As Double()
    Private MNegLHS() As Double
    Private MNegRHS() As Double
    Private MNegBandBeamLHS() As Double
    Private MNegBandBeamRHS() As Double
    Private VucLHS() As Double
    Private VucRHS() As Double
    Private VucBandBeamLHS() As Double
    Private VucBandBeamRHS() As Double
    ''' <summary>
    ''' AstPosFire and SaveAstPosFire are separate storage of the same Single type. Writing to one
    ''' leaves the other unchanged, so any copy between them has to be made explicitly.
    ''' </summary>
    Private AstPosFire() As Single
    Private PosMomPostn() As Single
    ''' <summary>
    ''' The Save-prefixed one-dimensional arrays are ordinary Single arrays like the rest. Their
    ''' values last only until ErasingArraysComposite next runs, which sets each of them back to
    ''' Nothing.
    ''' </summary>
    Private SaveKuNegLHS() As Single
    Private SaveKuNegRHS() As Single
    Private SaveKuNegMidspan() As Single
    Private IgrPos() As Single
    Private IgrNeg() As Single
    Private IcrPos() As Single
    Private IcrNegLHS() As Single
    Private IcrNegRHS() As Single
    Private SaveMcrPos() As Single
    Private SaveMcrNegLHS() As Single
    Private SaveMcrNegRHS() As Single
    Private SaveShrnkgStrain() As Single
    Private SaveMserPos() As Single
    Private SaveMserNegLHS() As Single
    Private SaveMserNegRHS() As Single
    Private SaveHypThickness() As Single
    Private SaveMomFireLHS() As Single
    Private SaveMomFireRHS() As Single
    Private SavePosMomFire() As Single
    Private SaveAstPosFire() As Single
    Private NegMomSlabDefLHS() As Single
    Private NegMomSlabDefRHS() As Single
    Private ShearSlabDefLHS() As Single
    Private ShearSlabDefRHS() As Single
    Private SlabLoadDef() As Single
    Private DeflectionTotal() As Single
    Private DeflectionImm() As Single
    Private ShrinkStrain() As Single
    Private PhiCreep() As Single
    Private MTotalImm() As Single
    Private MDeadImm() As Single
    Private MPermImm() As Single
    Private MPermLongTerm() As Single
    Private AstTotalImm() As Single
    Private AstDeadImm() As Single
    Private AstPermImm() As Single
    Private AstPermLongTerm() As Single
    ''' <summary>
    ''' The SaveCurv arrays are Double while the M and Ast arrays just above are Single. Values
    ''' moved between the two groups are widened or narrowed, and narrowing loses digits beyond
    ''' Single precision.
    ''' </summary>
    Private SaveCurvTotalImm() As Double
    Private SaveCurvDeadImm() As Double
    Private SaveCurvPermImm() As Double
    Private SaveCurvPermLongTerm() As Double
    Private SaveCurvShrinkage() As Double
    Private KLoad() As Single
    Private ASecPos() As Single
    Private ASecNeg() As Single
    Private MaxSlabNegMomShortTermLHS() As Single
    Private MaxSlabNegMomShortTermRHS() As Single
    Private MaxSlabDesNegMomShortTermLHS() As Single
    Private MaxSlabDesNegMomShortTermRHS() As Single
    ''' <summary>
    ''' Short elements can hold only -32768 through 32767. Under the default integer overflow
    ''' checking, converting a value such as 40000 into one of these elements throws an
    ''' OverflowException instead of wrapping around.
    ''' </summary>
    Private LoadCaseShortTermLHS() As Short
    Private LoadCaseShortTermRHS() As Short
    Private MaxSlabShearShortTermLHS() As Single
    Private MaxSlabShearShortTermRHS() As Single
    Private MaxSlabPosMomShortTerm() As Single
    Private MinSlabPosMomShortTerm() As Single
    Private MaxSlabPosMomShortTermNegMomLHS() As Single
    Private MaxSlabPosMomShortTermShearLHS() As Single
    Private MaxShortTermLiveLoad() As Single
    Private DeadPtDefFEMLHS() As Single
    Private DeadPtDefFEMRHS() As Single
    Private DeadPtDefShearLHS() As Single
    Private DeadPtDefShearRHS() As Single
    ''' <summary>
    ''' The ShortTerm1 arrays largely repeat the names and element types of the ShortTerm set above.
    ''' They are still separate storage, and the ShortTerm set has two extra arrays (NegMomLHS and
    ''' ShearLHS variants) with no ShortTerm1 counterpart.
    ''' </summary>
    Private MaxSlabNegMomShortTerm1LHS() As Single
    Private MaxSlabNegMomShortTerm1RHS() As Single
    Private MaxSlabDesNegMomShortTerm1LHS() As Single
    Private MaxSlabDesNegMomShortTerm1RHS() As Single
    Private LoadCaseShortTerm1LHS() As Short
    Private LoadCaseShortTerm1RHS() As Short
    Private MaxSlabShearShortTerm1LHS() As Single
    Private MaxSlabShearShortTerm1RHS() As Single
    Private MaxSlabPosMomShortTerm1() As Single
    Private MinSlabPosMomShortTerm1() As Single
    Private MaxShortTerm1LiveLoad() As Single
    ''' <summary>
    ''' dShearLHS and dShearRHS are one-dimensional Single arrays, like the Single arrays above
    ''' them, and they are reset together with them in the second Erase group.
    ''' </summary>
    Private dShearLHS() As Single
    Private dShearRHS() As Single
    ''' <summary>
    ''' LoadCaseDef and LoadCaseDefImpLd are Short arrays, so the same -32768 to 32767 limit applies
    ''' to every value stored in them.
    ''' </summary>
    Private LoadCaseDef() As Short
    Private LoadCaseDefImpLd() As Short
    Private IGrBeam() As Single
    Private ICrBeam() As Single
    Private Alpha() As Single
    Private VBondCap() As Single
    Private IeffPos() As Single
    Private IeffNegLHS() As Single
    Private IeffNegRHS() As Single
    Private PhiVucPos() As Single
    ''' <summary>
    ''' This group mixes Double (ISlab through Asup and SlabDefLoad1 to 3) with Single (ChangeDist
    ''' onward). Arithmetic that combines them is carried out in Double, and storing the result into
    ''' a Single array rounds it.
    ''' </summary>
    Private ISlab() As Double
    Private IeffSlab() As Double
    Private IBeam() As Double
    Private SlabWt() As Double
    Private Asup() As Double
    Private SlabDefLoad1() As Double
    Private SlabDefLoad2() As Double
    Private SlabDefLoad3() As Double
    Private ChangeDist1() As Single
    Private ChangeDist2() As Single
    Private PosMomCCS() As Single
    Private PosMomCapCCS() As Single
    Private MewLeft() As Single
    Private MewRight() As Single
    Private CCSPosMom() As Single
    Private PosMomDefCCS() As Single
    Private PosMomDefCapCCS() As Single
    Private CCSPosMomDef() As Single
    Private MaxSlabNegMomLHS() As Single
    Private MaxSlabNegMomRHS() As Single
    ''' <summary>
    ''' These Short arrays sit among Single arrays of similar name. A fractional value assigned to
    ''' them is rounded to a whole number, with a half rounded to the nearest even number, so 2.5 is
    ''' stored as 2 and 3.5 as 4.
    ''' </summary>
    Private MaxDeadLdFacNegMomLHS() As Short
    Private MaxDeadLdFacNegMomRHS() As Short
    Private MaxSlabDesNegMomLHS() As Single
    Private MaxSlabDesNegMomRHS() As Single
    Private MaxBeamDesNegMomLHS() As Single
    Private MaxBeamDesNegMomRHS() As Single
    Private MaxSlabDesShearLHS() As Single
    Private MaxSlabDesShearRHS() As Single
    Private MaxSlabShearLHS() As Single
    Private MaxSlabShearRHS() As Single
    Private MinSlabDesShearLHS() As Single
    Private MinSlabDesShearRHS() As Single
    Private MinSlabShearLHS() As Single
    Private MinSlabShearRHS() As Single
    Private MaxShearBondLHS() As Single
    Private MaxShearBondRHS() As Single
    Private MaxSlabPosMom() As Single
    Private MinSlabPosMom() As Single
    Private DeadLdFacMaxPosMom() As Short
    Private DeadLdFacMinPosMom() As Short
    ''' <summary>
    ''' The Redist arrays are distinct from the non-Redist arrays of the same stem. Filling one set
    ''' does not fill the other, and both are erased by the reset routine.
    ''' </summary>
    Private MaxSlabNegMomRedistLHS() As Single
    Private MaxSlabNegMomRedistRHS() As Single
    Private MaxBeamDesNegMomRedistLHS() As Single
    Private MaxBeamDesNegMomRedistRHS() As Single
    Private MaxSlabShearRedistLHS() As Single
    Private MaxSlabShearRedistRHS() As Single
    Private MinSlabShearRedistLHS() As Single
    Private MinSlabShearRedistRHS() As Single
    Private MinSlabDesShearRedistLHS() As Single
    Private MinSlabDesShearRedistRHS() As Single
    Private MaxSlabDesNegMomRedistLHS() As Single
    Private MaxSlabDesNegMomRedistRHS() As Single
    Private MaxSlabDesShearRedistLHS() As Single
    Private MaxSlabDesShearRedistRHS() As Single
    Private MaxSlabPosMomRedist() As Single
    Private MinSlabPosMomRedist() As Single
    ''' <summary>
    ''' The Load and PosMom arrays from here to NegMomRHSPosMomRedist are Double, unlike the Single
    ''' maximum and minimum arrays just above them.
    ''' </summary>
    Private LoadLHSSpanNegMomLHS() As Double
    Private LoadSpanNegMomLHS() As Double
    Private LoadRHSSpanNegMomRHS() As Double
    Private LoadSpanNegMomRHS() As Double
    Private LoadLHSSpanShearLHS() As Double
    Private LoadSpanShearLHS() As Double
    Private LoadRHSSpanShearRHS() As Double
    Private LoadSpanShearRHS() As Double
    Private LoadSpanPosMom() As Double
    Private ShearSlabLHSPosMom() As Double
    Private ShearSlabRHSPosMom() As Double
    Private NegMomLHSPosMom() As Double
    Private NegMomRHSPosMom() As Double
    Private ShearSlabLHSPosMomRedist() As Double
    Private ShearSlabRHSPosMomRedist() As Double
    Private NegMomLHSPosMomRedist() As Double
    Private NegMomRHSPosMomRedist() As Double
    ''' <summary>
    ''' ISlab1 to 3 and FdefSlab1 to 3 are numbered triples of separate Double arrays. Each one
    ''' needs its own ReDim, and sizing ISlab1 does not size ISlab2 or ISlab3.
    ''' </summary>
    Private ISlab1() As Double
    Private ISlab2() As Double
    Private ISlab3() As Double
    Private FdefSlab1() As Double
    Private FdefSlab2() As Double
    Private FdefSlab3() As Double
    Private SlabDeflection() As Double
    ''' <summary>
    ''' SlabDeflectionImpLd, MaxSlabDefImpLd and MinSlabDefImpLd are Single, while SlabDeflection
    ''' and MinSlabDef are Double. Comparing a value from one group with a value from the other
    ''' mixes the two precisions.
    ''' </summary>
    Private SlabDeflectionImpLd() As Single
    Private MinSlabDef() As Double
    Private MaxSlabDefImpLd() As Single
    Private MinSlabDefImpLd() As Single
    Private wSlabDefImpLd() As Single
    ''' <summary>
    ''' The ImpLd and DeadLd coefficient sets C1 to C6 are twelve separate Single arrays, six in
    ''' each set. ErasingArraysComposite resets all twelve.
    ''' </summary>
    Private C1SlabDefImpLd() As Single
    Private C2SlabDefImpLd() As Single
    Private C3SlabDefImpLd() As Single
    Private C4SlabDefImpLd() As Single
    Private C5SlabDefImpLd() As Single
    Private C6SlabDefImpLd() As Single
    Private C1SlabDefDeadLd() As Single
    Private C2SlabDefDeadLd() As Single
    Private C3SlabDefDeadLd() As Single
    Private C4SlabDefDeadLd() As Single
    Private C5SlabDefDeadLd() As Single
    Private C6SlabDefDeadLd() As Single
    ''' <summary>
    ''' Bar diameters are stored as Short, so only whole numbers fit, while the matching spacing,
    ''' Mcrit and FlexNegReo arrays below are Single. Each group has five variants: LHS, RHS, Span,
    ''' BandBeamLHS and BandBeamRHS.
    ''' </summary>
    Private FlexBarDiaLHS() As Short
    Private FlexBarDiaRHS() As Short
    Private FlexBarDiaSpan() As Short
    Private FlexBarDiaBandBeamLHS() As Short
    Private FlexBarDiaBandBeamRHS() As Short
    Private FlexBarSpacingLHS() As Single
    Private FlexBarSpacingRHS() As Single
    Private FlexBarSpacingSpan() As Single
    Private FlexBarSpacingBandBeamLHS() As Single
    Private FlexBarSpacingBandBeamRHS() As Single
    Private McritLHS() As Single
    Private McritRHS() As Single
    Private McritSpan() As Single
    Private McritBandBeamLHS() As Single
    Private McritBandBeamRHS() As Single
    Private FlexNegReoLHS() As Single
    Private FlexNegReoRHS() As Single
    Private FlexNegReoSpan() As Single
    Private FlexNegReoBandBeamLHS() As Single
    Private FlexNegReoBandBeamRHS() As Single
    ''' <summary>
    ''' These two-dimensional arrays must be dimensioned with two bounds, for example ReDim
    ''' ShortTermPosMom(n, m). ReDim can change their bounds but never their rank, so a one-index or
    ''' three-index ReDim of these names does not compile.
    ''' </summary>
    Private ShortTermNegMomLHS(,) As Single
    Private ShortTermNegMomRHS(,) As Single
    Private ShortTermPosMom(,) As Single
    Private MinShortTermPosMom(,) As Single
    Private ShortTermShearLHS(,) As Single
    Private ShortTermShearRHS(,) As Single
    Private ShortTermLiveLoad(,) As Single
    Private ShortTermPosMomPostn(,) As Single
    Private ShortTermMidspanMoment(,) As Single
    Private ShortTerm1NegMomLHS(,) As Single
    Private ShortTerm1NegMomRHS(,) As Single
    Private ShortTerm1PosMom(,) As Single
    Private MinShortTerm1PosMom(,) As Single
    Private ShortTerm1ShearLHS(,) As Single
    Private ShortTerm1ShearRHS(,) As Single
    Private ShortTerm1LiveLoad(,) As Single
    Private ShortTerm1PosMomPostn(,) As Single
    Private ShortTerm1MidspanMoment(,) As Single
    ''' <summary>
    ''' MomWidth, ShearWidth and the Save two-dimensional arrays follow the same rule. ReDim
    ''' Preserve can change only the last bound, so keeping the existing data while resizing the
    ''' first dimension is not possible.
    ''' </summary>
    Private MomWidth(,) As Single
    Private ShearWidth(,) As Single
    ''' <summary>
    ''' SlabLoad is a two-dimensional Short array. Each element is a whole number from -32768 to
    ''' 32767, and converting any value outside that range throws an OverflowException.
    ''' </summary>
    Private SlabLoad(,) As Short
    Private SaveTsh(,) As Single
    Private SaveTysh(,) As Single
    Private SaveTyst(,) As Single
    Private SaveTysec(,) As Single
    Private SaveT(,) As Single
    Private SaveBeta1(,) As Single
    Private SaveK(,) As Single
    Private Saveysh(,) As Single
    Private Saveycst(,) As Single
    Private SavePhimuo(,) As Single
    Private SaveMposSlab(,) As Single
    Private SaveMposSlabDef(,) As Single
    Private CC1PointDef(,) As Double       'Load Points for deflection calculations where C1 and C2 + wx/4EI are the coeficients
    Private CC2PointDef(,) As Double       'Load Points for deflection calculations where C1 and C2 + wx/4EI are the coeficients
    Private CC3PointDef(,) As Double       'Load Points for deflection calculations where C1 and C2 + wx/4EI are the coeficients
    Private CC4PointDef(,) As Double       'Load Points for deflection calculations where C1 and C2 + wx/4EI are the coeficients
    Private CC5PointDef(,) As Double       'Load Points for deflection calculations where C1 and C2 + wx/4EI are the coeficients
    Private CC6PointDef(,) As Double       'Load Points for deflection calculations where C1 and C2 + wx/4EI are the coeficients
    Private CC7PointDef(,) As Double       'Load Points for deflection calculations where C1 and C2 + wx/4EI are the coeficients
    Private CC8PointDef(,) As Double       'Load Points for deflection calculations where C1 and C2 + wx/4EI are the coeficients
    ''' <summary>
    ''' C1MomDef to C6MomDef are two-dimensional Single arrays, whereas C1SlabDef to C6SlabDef below
    ''' are one-dimensional Double arrays. Similar names here do not imply the same shape or
    ''' precision.
    ''' </summary>
    Private C1MomDef(,) As Single
    Private C2MomDef(,) As Single
    Private C3MomDef(,) As Single
    Private C4MomDef(,) As Single
    Private C5MomDef(,) As Single
    Private C6MomDef(,) As Single
    ''' <summary>
    ''' wSlabDef and C1SlabDef to C6SlabDef are Double, while their ImpLd and DeadLd counterparts
    ''' above are Single. Values copied across lose precision in the Single direction.
    ''' </summary>
    Private wSlabDef() As Double
    Private C1SlabDef() As Double
    Private C2SlabDef() As Double
    Private C3SlabDef() As Double
    Private C4SlabDef() As Double
    Private C5SlabDef() As Double
    Private C6SlabDef() As Double
    ''' <summary>
    ''' The live, dead and Pt moment and shear tables are two-dimensional Double arrays, each split
    ''' into independent LHS and RHS arrays.
    ''' </summary>
    Private NegativeMomentLiveLoadLHS(,) As Double
    Private NegativeMomentLiveLoadRHS(,) As Double
    Private ShearForceLiveLoadLHS(,) As Double
    Private ShearForceLiveLoadRHS(,) As Double
    Private NegativeMomentDeadLoadLHS(,) As Double
    Private NegativeMomentDeadLoadRHS(,) As Double
    Private ShearForceDeadLoadLHS(,) As Double
    Private ShearForceDeadLoadRHS(,) As Double
    Private ShearForcePtLHS(,) As Double
    Private ShearForcePtRHS(,) As Double
    Private NegativeMomentPtLHS(,) As Double
    Private NegativeMomentPtRHS(,) As Double
    ''' <summary>
    ''' These Save arrays are three-dimensional, so every ReDim needs three bounds and every element
    ''' access needs three indexes. Because VB bounds run inclusively from zero, bounds (4, 9, 2)
    ''' give 5 × 10 × 3 = 150 Single elements.
    ''' </summary>
    Private SaveNegMomPtMovLHS(,,) As Single
    Private SaveNegMomPtMovRHS(,,) As Single
    Private SaveShearPtMovLHS(,,) As Single
    Private SaveShearPtMovRHS(,,) As Single
    Private SaveNegMomLivePtLHS(,,) As Single
    Private SaveNegMomLivePtRHS(,,) As Single
    Private SaveShearLivePtLHS(,,) As Single
    Private SaveShearLivePtRHS(,,) As Single
    ''' <summary>
    ''' NegMomSlab, ShearSlab and PosMomSlab are two-dimensional Double arrays, while their Redist
    ''' counterparts just below are two-dimensional Single arrays.
    ''' </summary>
    Private NegMomSlabLHS(,) As Double
    Private NegMomSlabRHS(,) As Double
    Private ShearSlabLHS(,) As Double
    Private ShearSlabRHS(,) As Double
    Private PosMomSlab(,) As Double
    Private NegMomSlabRedistLHS(,) As Single
    Private NegMomSlabRedistRHS(,) As Single
    Private ShearSlabRedistLHS(,) As Single
    Private ShearSlabRedistRHS(,) As Single

#End Region

#Region "Erasing Dynamic Arrays"

    ''' <summary>
    ''' Resets CompDesDone and the shared arrays. Afterwards, each erased array is Nothing and must
    ''' be dimensioned again before use. MidspanMoment and MaxSlabDef instead keep their lengths
    ''' with every element reset to its default value. Calling the routine twice in a row does
    ''' nothing extra to the erased arrays, but the two Array.Clear calls require those two arrays
    ''' to still be allocated.
    ''' </summary>
    Public Sub ErasingArraysComposite()

        ' The flag is set to False before any array is released, so it already reads False while
        ' the Erase sequence runs. Nothing in this routine sets it back to True.
        CompDesDone = False

        ' Erase assigns Nothing to the array variable. It does not wipe an array object that
        ' another reference captured before the call, so that object keeps its old contents. Each
        ' statement touches only its own variable, so the order of these statements carries no
        ' dependency.
        Erase Alpha
        Erase VBondCap
        Erase IeffPos
        Erase IeffNegLHS
        Erase IeffNegRHS
        Erase PhiVucPos
        Erase ISlab
        Erase IeffSlab
        Erase SlabWt
        Erase SlabDefLoad1
        Erase SlabDefLoad2
        Erase SlabDefLoad3
        Erase ChangeDist1
        Erase ChangeDist2
        Erase PosMomCCS
        Erase PosMomCapCCS
        Erase MewLeft
        Erase MewRight
        Erase CCSPosMom
        Erase PosMomDefCCS
        Erase PosMomDefCapCCS
        Erase CCSPosMomDef
        Erase MaxSlabNegMomLHS
        Erase MaxSlabNegMomRHS
        Erase MaxDeadLdFacNegMomLHS
        Erase MaxDeadLdFacNegMomRHS
        Erase MaxSlabDesNegMomLHS
        Erase MaxSlabDesNegMomRHS
        Erase MaxBeamDesNegMomLHS
        Erase MaxBeamDesNegMomRHS
        Erase MaxSlabDesShearLHS
        Erase MaxSlabDesShearRHS
        Erase MinSlabDesShearLHS
        Erase MinSlabDesShearRHS
        Erase MaxSlabShearLHS
        Erase MaxSlabShearRHS
        Erase MinSlabShearLHS
        Erase MinSlabShearRHS
        Erase MaxShearBondLHS
        Erase MaxShearBondRHS
        Erase MaxSlabPosMom
        Erase MinSlabPosMom
        Erase DeadLdFacMaxPosMom
        Erase DeadLdFacMinPosMom
        Erase MaxSlabNegMomRedistLHS
        Erase MaxSlabNegMomRedistRHS
        Erase MaxBeamDesNegMomRedistLHS
        Erase MaxBeamDesNegMomRedistRHS
        Erase MaxSlabShearRedistLHS
        Erase MaxSlabShearRedistRHS
        Erase MinSlabShearRedistLHS
        Erase MinSlabShearRedistRHS
        Erase MaxSlabDesNegMomRedistLHS
        Erase MaxSlabDesNegMomRedistRHS
        Erase MaxSlabDesShearRedistLHS
        Erase MaxSlabDesShearRedistRHS
        Erase MinSlabDesShearRedistLHS
        Erase MinSlabDesShearRedistRHS
        Erase MaxSlabPosMomRedist
        Erase MinSlabPosMomRedist
        Erase LoadLHSSpanNegMomLHS
        Erase LoadSpanNegMomLHS
        Erase LoadRHSSpanNegMomRHS
        Erase LoadSpanNegMomRHS
        Erase LoadLHSSpanShearLHS
        Erase LoadSpanShearLHS
        Erase LoadRHSSpanShearRHS
        Erase LoadSpanShearRHS
        Erase LoadSpanPosMom
        Erase ShearSlabLHSPosMom
        Erase ShearSlabRHSPosMom
        Erase NegMomLHSPosMom
        Erase NegMomRHSPosMom
        ' MidspanMoment is cleared in place rather than erased, so it keeps its length and every
        ' element becomes the default value of its type. MidspanMoment.Length is evaluated first,
        ' so this line throws a NullReferenceException if the array is Nothing.
        Array.Clear(MidspanMoment, 0, MidspanMoment.Length)
        ' The PosMomRedist Double arrays are released here, between the two in-place clears, along
        ' with the ordinary erased arrays.
        Erase ShearSlabLHSPosMomRedist
        Erase ShearSlabRHSPosMomRedist
        Erase NegMomLHSPosMomRedist
        Erase NegMomRHSPosMomRedist
        Erase ISlab1
        Erase ISlab2
        Erase ISlab3
        Erase FdefSlab1
        Erase FdefSlab2
        Erase FdefSlab3
        Erase SlabDeflection
        Erase SlabDeflectionImpLd
        ' MaxSlabDef is zeroed in place in the same way as MidspanMoment, so it must already be
        ' allocated when this routine runs. Its length is kept for the next calculation.
        Array.Clear(MaxSlabDef, 0, MaxSlabDef.Length)
        Erase MinSlabDef
        Erase MaxSlabDefImpLd
        Erase MinSlabDefImpLd
        Erase wSlabDefImpLd
        Erase C1SlabDefImpLd
        Erase C2SlabDefImpLd
        Erase C3SlabDefImpLd
        Erase C4SlabDefImpLd
        Erase C5SlabDefImpLd
        Erase C6SlabDefImpLd
        Erase C1SlabDefDeadLd
        Erase C2SlabDefDeadLd
        Erase C3SlabDefDeadLd
        Erase C4SlabDefDeadLd
        Erase C5SlabDefDeadLd
        Erase C6SlabDefDeadLd
        ' The two-dimensional C1MomDef to C6MomDef are erased like the one-dimensional arrays.
        ' Erase works on any rank, and a later ReDim must still supply two bounds for them.
        Erase C1MomDef
        Erase C2MomDef
        Erase C3MomDef
        Erase C4MomDef
        Erase C5MomDef
        Erase C6MomDef
        Erase wSlabDef
        Erase C1SlabDef
        Erase C2SlabDef
        Erase C3SlabDef
        Erase C4SlabDef
        Erase C5SlabDef
        Erase C6SlabDef
        ' The eight CC point tables are released together. They need two-bound ReDims before they
        ' can be reused.
        Erase CC1PointDef
        Erase CC2PointDef
        Erase CC3PointDef
        Erase CC4PointDef
        Erase CC5PointDef
        Erase CC6PointDef
        Erase CC7PointDef
        Erase CC8PointDef
        ' IBeam and Asup are declared in the middle of the Double group but released here. Their
        ' position in this list does not matter, because each Erase stands alone.
        Erase IBeam
        Erase Asup
        Erase NegativeMomentLiveLoadLHS
        Erase NegativeMomentLiveLoadRHS
        Erase ShearForceLiveLoadLHS
        Erase ShearForceLiveLoadRHS
        Erase NegativeMomentDeadLoadLHS
        Erase NegativeMomentDeadLoadRHS
        Erase ShearForceDeadLoadLHS
        Erase ShearForceDeadLoadRHS
        Erase ShearForcePtLHS
        Erase ShearForcePtRHS
        Erase NegativeMomentPtLHS
        Erase NegativeMomentPtRHS
        Erase DeadPtDefFEMLHS
        Erase DeadPtDefFEMRHS
        Erase DeadPtDefShearLHS
        Erase DeadPtDefShearRHS
        ' The three-dimensional Save arrays are released here. After this, a three-bound ReDim is
        ' required before any element access.
        Erase SaveNegMomPtMovLHS
        Erase SaveNegMomPtMovRHS
        Erase SaveShearPtMovLHS
        Erase SaveShearPtMovRHS
        Erase SaveNegMomLivePtLHS
        Erase SaveNegMomLivePtRHS
        Erase SaveShearLivePtLHS
        Erase SaveShearLivePtRHS
        Erase NegMomSlabLHS
        Erase NegMomSlabRHS
        Erase ShearSlabLHS
        Erase ShearSlabRHS
        Erase PosMomSlab
        Erase NegMomSlabRedistLHS
        Erase NegMomSlabRedistRHS
        Erase ShearSlabRedistLHS
        Erase ShearSlabRedistRHS

        ' The second group releases the arrays declared at the top of the list and the short-term,
        ' fire, deflection and bar arrays. Together with the first group, it resets every array
        ' declared in this file.
        Erase AsecBarDia
        Erase MinPosMomDiff
        Erase MinPosMomDefDiff
        Erase AstNegBandBeamLHS
        Erase AstNegBandBeamRHS
        Erase MNegLHS
        Erase MNegRHS
        Erase MNegBandBeamLHS
        Erase MNegBandBeamRHS
        Erase VucLHS
        Erase VucRHS
        Erase VucBandBeamLHS
        Erase VucBandBeamRHS
        Erase AstPosFire
        Erase PosMomPostn
        Erase SaveKuNegLHS
        Erase SaveKuNegRHS
        Erase SaveKuNegMidspan
        Erase IgrPos
        Erase IgrNeg
        Erase IcrPos
        Erase IcrNegLHS
        Erase IcrNegRHS
        Erase SaveMcrPos
        Erase SaveMcrNegLHS
        Erase SaveMcrNegRHS
        Erase SaveShrnkgStrain
        Erase SaveMserPos
        Erase SaveMserNegLHS
        Erase SaveMserNegRHS
        Erase SaveHypThickness
        Erase SaveMomFireLHS
        Erase SaveMomFireRHS
        Erase SavePosMomFire
        Erase SaveAstPosFire
        Erase NegMomSlabDefLHS
        Erase NegMomSlabDefRHS
        Erase ShearSlabDefLHS
        Erase ShearSlabDefRHS
        Erase SlabLoadDef
        Erase DeflectionTotal
        Erase DeflectionImm
        Erase ShrinkStrain
        Erase PhiCreep
        Erase MTotalImm
        Erase MDeadImm
        Erase MPermImm
        Erase MPermLongTerm
        Erase AstTotalImm
        Erase AstDeadImm
        Erase AstPermImm
        Erase AstPermLongTerm
        Erase SaveCurvTotalImm
        Erase SaveCurvDeadImm
        Erase SaveCurvPermImm
        Erase SaveCurvPermLongTerm
        Erase SaveCurvShrinkage
        Erase KLoad
        Erase ASecPos
        Erase ASecNeg
        Erase MaxSlabNegMomShortTermLHS
        Erase MaxSlabNegMomShortTermRHS
        Erase MaxSlabDesNegMomShortTermLHS
        Erase MaxSlabDesNegMomShortTermRHS
        ' The Short load-case arrays are erased just like the Single ones. Erase does not depend
        ' on the element type.
        Erase LoadCaseShortTermLHS
        Erase LoadCaseShortTermRHS
        Erase MaxSlabShearShortTermLHS
        Erase MaxSlabShearShortTermRHS
        Erase MaxSlabPosMomShortTerm
        Erase MinSlabPosMomShortTerm
        Erase MaxSlabPosMomShortTermNegMomLHS
        Erase MaxSlabPosMomShortTermShearLHS
        Erase MaxShortTermLiveLoad
        Erase MaxSlabNegMomShortTerm1LHS
        Erase MaxSlabNegMomShortTerm1RHS
        Erase MaxSlabDesNegMomShortTerm1LHS
        Erase MaxSlabDesNegMomShortTerm1RHS
        Erase LoadCaseShortTerm1LHS
        Erase LoadCaseShortTerm1RHS
        Erase MaxSlabShearShortTerm1LHS
        Erase MaxSlabShearShortTerm1RHS
        Erase MaxSlabPosMomShortTerm1
        Erase MinSlabPosMomShortTerm1
        Erase MaxShortTerm1LiveLoad
        Erase dShearLHS
        Erase dShearRHS
        Erase LoadCaseDef
        Erase LoadCaseDefImpLd
        Erase IGrBeam
        Erase ICrBeam
        ' The two-dimensional short-term tables and their ShortTerm1 counterparts are released as
        ' a block.
        Erase ShortTermNegMomLHS
        Erase ShortTermNegMomRHS
        Erase ShortTermPosMom
        Erase MinShortTermPosMom
        Erase ShortTermShearLHS
        Erase ShortTermShearRHS
        Erase ShortTermLiveLoad
        Erase ShortTermPosMomPostn
        Erase ShortTermMidspanMoment
        Erase ShortTerm1NegMomLHS
        Erase ShortTerm1NegMomRHS
        Erase ShortTerm1PosMom
        Erase MinShortTerm1PosMom
        Erase ShortTerm1ShearLHS
        Erase ShortTerm1ShearRHS
        Erase ShortTerm1LiveLoad
        Erase ShortTerm1PosMomPostn
        Erase ShortTerm1MidspanMoment
        ' MomWidth, ShearWidth, SlabLoad and the two-dimensional Save arrays are released here and
        ' must be dimensioned with two bounds again before reuse.
        Erase MomWidth
        Erase ShearWidth
        Erase SlabLoad
        Erase SaveTsh
        Erase SaveTysh
        Erase SaveTyst
        Erase SaveTysec
        Erase SaveT
        Erase SaveBeta1
        Erase SaveK
        Erase Saveysh
        Erase Saveycst
        Erase SavePhimuo
        Erase SaveMposSlab
        Erase SaveMposSlabDef
        ' The final block releases the bar diameter, spacing, Mcrit and FlexNegReo arrays in their
        ' five variants. After this line, no array declared in this file remains allocated.
        Erase FlexBarDiaLHS
        Erase FlexBarDiaRHS
        Erase FlexBarDiaSpan
        Erase FlexBarDiaBandBeamLHS
        Erase FlexBarDiaBandBeamRHS
        Erase FlexBarSpacingLHS
        Erase FlexBarSpacingRHS
        Erase FlexBarSpacingSpan
        Erase FlexBarSpacingBandBeamLHS
        Erase FlexBarSpacingBandBeamRHS
        Erase McritLHS
        Erase McritRHS
        Erase McritSpan
        Erase McritBandBeamLHS
        Erase McritBandBeamRHS
        Erase FlexNegReoLHS
        Erase FlexNegReoRHS
        Erase FlexNegReoSpan
        Erase FlexNegReoBandBeamLHS
        Erase FlexNegReoBandBeamRHS

    End Sub

#End Region

End Module
