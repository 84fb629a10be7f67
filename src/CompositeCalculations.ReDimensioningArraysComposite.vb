' Resizes the module's shared per-span result arrays and load-case tables so that their bounds
' follow the current SpanInputCheck.NoofSpans and NoofPointloads. The bounds are read when the
' call is made, so code that indexes these arrays up to those counts relies on this routine having
' run after the counts were last set. One-dimensional per-span arrays keep the values they already
' hold. Tables of two or three dimensions are rebuilt from zero on every call. Any runtime error
' goes to the handler at the end of the routine.
Imports JalroLia.FileManagement
Imports JalroLia.Utility

Partial Module CompositeCalculations

    ' This public module contains all the shared arrays,
    ' values and calculations for composite slab and composite beam design.
    Public Sub ReDimensioningArraysComposite()

        ' Any runtime error in the ReDim statements jumps to Label1, so the rest of the routine is
        ' skipped. Arrays in the statements that had already run keep their new bounds. Arrays in
        ' the later statements keep the bounds they had before the call.
        On Error GoTo Label1
        ' Bounds are inclusive, so NoofSpans = 3 gives indices 0 to 3 (four entries). Preserve
        ' keeps existing values up to the new bound, fills new slots with the element type's
        ' default (zero for numbers), and drops values past the bound when the count shrinks.
        ' Preserve can change only the last bound, so the arrays of more than one dimension, whose
        ' span or point load bound is not the last, are redimensioned without it and start at zero.
        ReDim Preserve Alpha(SpanInputCheck.NoofSpans), VBondCap(SpanInputCheck.NoofSpans), IeffPos(SpanInputCheck.NoofSpans)
        ' Every array in this run of statements gets the same bound, so one span index selects
        ' matching entries across all of them. For example, span index 2 reads IeffNegLHS(2),
        ' PhiVucPos(2) and SlabWt(2) for the same span.
        ReDim Preserve IeffNegLHS(SpanInputCheck.NoofSpans), IeffNegRHS(SpanInputCheck.NoofSpans), PhiVucPos(SpanInputCheck.NoofSpans)
        ReDim Preserve ISlab(SpanInputCheck.NoofSpans), IeffSlab(SpanInputCheck.NoofSpans), SlabWt(SpanInputCheck.NoofSpans)
        ReDim Preserve SlabDefLoad1(SpanInputCheck.NoofSpans), SlabDefLoad2(SpanInputCheck.NoofSpans), SlabDefLoad3(SpanInputCheck.NoofSpans)
        ReDim Preserve ChangeDist1(SpanInputCheck.NoofSpans), ChangeDist2(SpanInputCheck.NoofSpans)
        ReDim Preserve PosMomCCS(SpanInputCheck.NoofSpans), PosMomCapCCS(SpanInputCheck.NoofSpans), MewLeft(SpanInputCheck.NoofSpans), MewRight(SpanInputCheck.NoofSpans), CCSPosMom(SpanInputCheck.NoofSpans)
        ReDim Preserve PosMomDefCCS(SpanInputCheck.NoofSpans), PosMomDefCapCCS(SpanInputCheck.NoofSpans), CCSPosMomDef(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxSlabNegMomLHS(SpanInputCheck.NoofSpans), MaxSlabNegMomRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxDeadLdFacNegMomLHS(SpanInputCheck.NoofSpans), MaxDeadLdFacNegMomRHS(SpanInputCheck.NoofSpans)
        'Redistributed Moment Arrays
        ReDim Preserve MaxSlabDesNegMomLHS(SpanInputCheck.NoofSpans), MaxSlabDesNegMomRHS(SpanInputCheck.NoofSpans), MaxBeamDesNegMomLHS(SpanInputCheck.NoofSpans), MaxBeamDesNegMomRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxSlabDesShearLHS(SpanInputCheck.NoofSpans), MaxSlabDesShearRHS(SpanInputCheck.NoofSpans), MinSlabDesShearLHS(SpanInputCheck.NoofSpans), MinSlabDesShearRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxSlabShearLHS(SpanInputCheck.NoofSpans), MaxSlabShearRHS(SpanInputCheck.NoofSpans), MinSlabShearLHS(SpanInputCheck.NoofSpans), MinSlabShearRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxShearBondLHS(SpanInputCheck.NoofSpans), MaxShearBondRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxSlabPosMom(SpanInputCheck.NoofSpans), MinSlabPosMom(SpanInputCheck.NoofSpans)
        ReDim Preserve DeadLdFacMaxPosMom(SpanInputCheck.NoofSpans), DeadLdFacMinPosMom(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxSlabNegMomRedistLHS(SpanInputCheck.NoofSpans), MaxSlabNegMomRedistRHS(SpanInputCheck.NoofSpans), MaxBeamDesNegMomRedistLHS(SpanInputCheck.NoofSpans), MaxBeamDesNegMomRedistRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxSlabShearRedistLHS(SpanInputCheck.NoofSpans), MaxSlabShearRedistRHS(SpanInputCheck.NoofSpans), MinSlabShearRedistLHS(SpanInputCheck.NoofSpans), MinSlabShearRedistRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxSlabDesNegMomRedistLHS(SpanInputCheck.NoofSpans), MaxSlabDesNegMomRedistRHS(SpanInputCheck.NoofSpans), MaxSlabDesShearRedistLHS(SpanInputCheck.NoofSpans), MaxSlabDesShearRedistRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MinSlabDesShearRedistLHS(SpanInputCheck.NoofSpans), MinSlabDesShearRedistRHS(SpanInputCheck.NoofSpans), MaxSlabPosMomRedist(SpanInputCheck.NoofSpans), MinSlabPosMomRedist(SpanInputCheck.NoofSpans)
        ReDim Preserve LoadLHSSpanNegMomLHS(SpanInputCheck.NoofSpans), LoadSpanNegMomLHS(SpanInputCheck.NoofSpans), LoadRHSSpanNegMomRHS(SpanInputCheck.NoofSpans), LoadSpanNegMomRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve LoadLHSSpanShearLHS(SpanInputCheck.NoofSpans), LoadSpanShearLHS(SpanInputCheck.NoofSpans), LoadRHSSpanShearRHS(SpanInputCheck.NoofSpans), LoadSpanShearRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve LoadSpanPosMom(SpanInputCheck.NoofSpans), ShearSlabLHSPosMom(SpanInputCheck.NoofSpans), ShearSlabRHSPosMom(SpanInputCheck.NoofSpans), NegMomLHSPosMom(SpanInputCheck.NoofSpans), NegMomRHSPosMom(SpanInputCheck.NoofSpans)
        ReDim Preserve ShearSlabLHSPosMomRedist(SpanInputCheck.NoofSpans), ShearSlabRHSPosMomRedist(SpanInputCheck.NoofSpans), NegMomLHSPosMomRedist(SpanInputCheck.NoofSpans), NegMomRHSPosMomRedist(SpanInputCheck.NoofSpans)
        'Beam Deflection Variables
        ReDim Preserve ISlab1(SpanInputCheck.NoofSpans), ISlab2(SpanInputCheck.NoofSpans), ISlab3(SpanInputCheck.NoofSpans), FdefSlab1(SpanInputCheck.NoofSpans), FdefSlab2(SpanInputCheck.NoofSpans), FdefSlab3(SpanInputCheck.NoofSpans)
        ReDim Preserve SlabDeflection(SpanInputCheck.NoofSpans), SlabDeflectionImpLd(SpanInputCheck.NoofSpans), MinSlabDef(SpanInputCheck.NoofSpans), MaxSlabDefImpLd(SpanInputCheck.NoofSpans), MinSlabDefImpLd(SpanInputCheck.NoofSpans), wSlabDefImpLd(SpanInputCheck.NoofSpans), C1SlabDefImpLd(SpanInputCheck.NoofSpans), C2SlabDefImpLd(SpanInputCheck.NoofSpans), C3SlabDefImpLd(SpanInputCheck.NoofSpans), C4SlabDefImpLd(SpanInputCheck.NoofSpans), C5SlabDefImpLd(SpanInputCheck.NoofSpans), C6SlabDefImpLd(SpanInputCheck.NoofSpans)
        ReDim Preserve C1SlabDefDeadLd(SpanInputCheck.NoofSpans), C2SlabDefDeadLd(SpanInputCheck.NoofSpans), C3SlabDefDeadLd(SpanInputCheck.NoofSpans), C4SlabDefDeadLd(SpanInputCheck.NoofSpans), C5SlabDefDeadLd(SpanInputCheck.NoofSpans), C6SlabDefDeadLd(SpanInputCheck.NoofSpans)
        ' The C1MomDef to C6MomDef tables have a fixed second bound of 2, which gives three
        ' entries per span. With NoofSpans = 3 each table holds 4 × 3 = 12 values, and all of them
        ' are zero after every call.
        ReDim C1MomDef(SpanInputCheck.NoofSpans, 2), C2MomDef(SpanInputCheck.NoofSpans, 2), C3MomDef(SpanInputCheck.NoofSpans, 2), C4MomDef(SpanInputCheck.NoofSpans, 2), C5MomDef(SpanInputCheck.NoofSpans, 2), C6MomDef(SpanInputCheck.NoofSpans, 2)
        ' These per-span deflection arrays keep their contents. This differs from the C*MomDef
        ' tables on the line above, which are cleared each time.
        ReDim Preserve wSlabDef(SpanInputCheck.NoofSpans), C1SlabDef(SpanInputCheck.NoofSpans), C2SlabDef(SpanInputCheck.NoofSpans), C3SlabDef(SpanInputCheck.NoofSpans), C4SlabDef(SpanInputCheck.NoofSpans), C5SlabDef(SpanInputCheck.NoofSpans), C6SlabDef(SpanInputCheck.NoofSpans)
        ' The CC1PointDef to CC8PointDef tables have a fixed second bound of 12, which gives 13
        ' entries per span. With NoofSpans = 3 each table has 4 × 13 = 52 zeroed cells.
        ReDim CC1PointDef(SpanInputCheck.NoofSpans, 12), CC2PointDef(SpanInputCheck.NoofSpans, 12), CC3PointDef(SpanInputCheck.NoofSpans, 12), CC4PointDef(SpanInputCheck.NoofSpans, 12), CC5PointDef(SpanInputCheck.NoofSpans, 12), CC6PointDef(SpanInputCheck.NoofSpans, 12), CC7PointDef(SpanInputCheck.NoofSpans, 12), CC8PointDef(SpanInputCheck.NoofSpans, 12)
        ' IBeam and Asup get one more entry than the per-span arrays. With NoofSpans = 3 their
        ' indices run from 0 to 4, which is five entries against four.
        ReDim Preserve IBeam(SpanInputCheck.NoofSpans + 1), Asup(SpanInputCheck.NoofSpans + 1)
        'Point load design arrays
        ReDim NegativeMomentLiveLoadLHS(SpanInputCheck.NoofSpans, SpanInputCheck.NoofSpans), NegativeMomentLiveLoadRHS(SpanInputCheck.NoofSpans, SpanInputCheck.NoofSpans), ShearForceLiveLoadLHS(SpanInputCheck.NoofSpans, SpanInputCheck.NoofSpans), ShearForceLiveLoadRHS(SpanInputCheck.NoofSpans, SpanInputCheck.NoofSpans)
        ' Both dimensions of these tables follow the span count. With NoofSpans = 3 each table is
        ' 4 × 4 = 16 cells, indexed by span in both directions.
        ReDim NegativeMomentDeadLoadLHS(SpanInputCheck.NoofSpans, SpanInputCheck.NoofSpans), NegativeMomentDeadLoadRHS(SpanInputCheck.NoofSpans, SpanInputCheck.NoofSpans), ShearForceDeadLoadLHS(SpanInputCheck.NoofSpans, SpanInputCheck.NoofSpans), ShearForceDeadLoadRHS(SpanInputCheck.NoofSpans, SpanInputCheck.NoofSpans)
        ' The first dimension follows the point load count plus two. With NoofPointloads = 5 and
        ' NoofSpans = 3 the rows run from 0 to 7 and the columns from 0 to 3, which is 32 cells
        ' per table.
        ReDim NegativeMomentPtLHS(NoofPointloads + 2, SpanInputCheck.NoofSpans), NegativeMomentPtRHS(NoofPointloads + 2, SpanInputCheck.NoofSpans), ShearForcePtLHS(NoofPointloads + 2, SpanInputCheck.NoofSpans), ShearForcePtRHS(NoofPointloads + 2, SpanInputCheck.NoofSpans)
        ' The first bound is fixed at 90 and does not follow any count. Each table therefore has
        ' 91 × (NoofSpans + 1) × 3 cells, which is 1092 when NoofSpans = 3.
        ReDim SaveNegMomPtMovLHS(90, SpanInputCheck.NoofSpans, 2), SaveNegMomPtMovRHS(90, SpanInputCheck.NoofSpans, 2), SaveShearPtMovLHS(90, SpanInputCheck.NoofSpans, 2), SaveShearPtMovRHS(90, SpanInputCheck.NoofSpans, 2)
        ' These tables use NoofPointloads + 1 rows, one row fewer than the Pt tables above. With
        ' NoofPointloads = 5 their rows run from 0 to 6 against 0 to 7, each with three entries
        ' per span in the last dimension.
        ReDim SaveNegMomLivePtLHS(NoofPointloads + 1, SpanInputCheck.NoofSpans, 2), SaveNegMomLivePtRHS(NoofPointloads + 1, SpanInputCheck.NoofSpans, 2)
        ReDim SaveShearLivePtLHS(NoofPointloads + 1, SpanInputCheck.NoofSpans, 2), SaveShearLivePtRHS(NoofPointloads + 1, SpanInputCheck.NoofSpans, 2)
        ' These four per-span arrays keep their values, while the point load tables around them
        ' are rebuilt from zero.
        ReDim Preserve DeadPtDefFEMLHS(SpanInputCheck.NoofSpans), DeadPtDefFEMRHS(SpanInputCheck.NoofSpans), DeadPtDefShearLHS(SpanInputCheck.NoofSpans), DeadPtDefShearRHS(SpanInputCheck.NoofSpans)
        ' The row bound is 2 × NoofSpans + 11, so the number of rows grows with the span count.
        ' With NoofSpans = 3 the bound is 17, which gives 18 rows by 4 span columns.
        ReDim NegMomSlabLHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), NegMomSlabRHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShearSlabLHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShearSlabRHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), PosMomSlab(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        ' The redistributed tables share the exact shape of the tables on the line above, so a row
        ' and column in one matches the same row and column in its counterpart.
        ReDim NegMomSlabRedistLHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), NegMomSlabRedistRHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShearSlabRedistLHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShearSlabRedistRHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        ReDim Preserve MinPosMomDiff(SpanInputCheck.NoofSpans), AsecBarDia(SpanInputCheck.NoofSpans), MinPosMomDefDiff(SpanInputCheck.NoofSpans)
        'Shear calculations arrays
        ReDim Preserve AstNegBandBeamLHS(SpanInputCheck.NoofSpans), AstNegBandBeamRHS(SpanInputCheck.NoofSpans), MNegLHS(SpanInputCheck.NoofSpans), MNegRHS(SpanInputCheck.NoofSpans), MNegBandBeamLHS(SpanInputCheck.NoofSpans), MNegBandBeamRHS(SpanInputCheck.NoofSpans), VucLHS(SpanInputCheck.NoofSpans), VucRHS(SpanInputCheck.NoofSpans), VucBandBeamLHS(SpanInputCheck.NoofSpans), VucBandBeamRHS(SpanInputCheck.NoofSpans)
        'Fire Calculation variables (composite beams)
        ReDim Preserve AstPosFire(SpanInputCheck.NoofSpans), PosMomPostn(SpanInputCheck.NoofSpans), SaveKuNegLHS(SpanInputCheck.NoofSpans)
        ' The fire and serviceability arrays continue the per-span pattern with Preserve. Values
        ' stored for spans that still exist survive a change in span count.
        ReDim Preserve SaveKuNegRHS(SpanInputCheck.NoofSpans), SaveKuNegMidspan(SpanInputCheck.NoofSpans), IgrPos(SpanInputCheck.NoofSpans), IgrNeg(SpanInputCheck.NoofSpans), IcrPos(SpanInputCheck.NoofSpans), IcrNegLHS(SpanInputCheck.NoofSpans)
        ReDim Preserve IcrNegRHS(SpanInputCheck.NoofSpans), SaveMcrPos(SpanInputCheck.NoofSpans), SaveMcrNegLHS(SpanInputCheck.NoofSpans), SaveMcrNegRHS(SpanInputCheck.NoofSpans), SaveShrnkgStrain(SpanInputCheck.NoofSpans), SaveMserPos(SpanInputCheck.NoofSpans), SaveMserNegLHS(SpanInputCheck.NoofSpans)
        ReDim Preserve SaveMserNegRHS(SpanInputCheck.NoofSpans), SaveHypThickness(SpanInputCheck.NoofSpans), SaveMomFireLHS(SpanInputCheck.NoofSpans), SaveMomFireRHS(SpanInputCheck.NoofSpans), SavePosMomFire(SpanInputCheck.NoofSpans), SaveAstPosFire(SpanInputCheck.NoofSpans)
        ReDim Preserve NegMomSlabDefLHS(SpanInputCheck.NoofSpans), NegMomSlabDefRHS(SpanInputCheck.NoofSpans), ShearSlabDefLHS(SpanInputCheck.NoofSpans), ShearSlabDefRHS(SpanInputCheck.NoofSpans), SlabLoadDef(SpanInputCheck.NoofSpans)
        ReDim Preserve DeflectionTotal(SpanInputCheck.NoofSpans), DeflectionImm(SpanInputCheck.NoofSpans), ShrinkStrain(SpanInputCheck.NoofSpans), PhiCreep(SpanInputCheck.NoofSpans), MTotalImm(SpanInputCheck.NoofSpans), MDeadImm(SpanInputCheck.NoofSpans)
        ReDim Preserve MPermImm(SpanInputCheck.NoofSpans), MPermLongTerm(SpanInputCheck.NoofSpans), AstTotalImm(SpanInputCheck.NoofSpans), AstDeadImm(SpanInputCheck.NoofSpans), AstPermImm(SpanInputCheck.NoofSpans)
        ReDim Preserve AstPermLongTerm(SpanInputCheck.NoofSpans), SaveCurvTotalImm(SpanInputCheck.NoofSpans), SaveCurvDeadImm(SpanInputCheck.NoofSpans), SaveCurvPermImm(SpanInputCheck.NoofSpans)
        ' ASecNeg is sized to NoofSpans + 1, one more entry than the other arrays in this
        ' statement. This matches IBeam and Asup.
        ReDim Preserve SaveCurvPermLongTerm(SpanInputCheck.NoofSpans), SaveCurvShrinkage(SpanInputCheck.NoofSpans), KLoad(SpanInputCheck.NoofSpans), ASecPos(SpanInputCheck.NoofSpans), ASecNeg(SpanInputCheck.NoofSpans + 1)
        'Moment redistribution variables for composite slab design methods (new method post April 18)
        'Short term  moment arrays
        ReDim Preserve MaxSlabNegMomShortTermLHS(SpanInputCheck.NoofSpans), MaxSlabNegMomShortTermRHS(SpanInputCheck.NoofSpans), MaxSlabDesNegMomShortTermLHS(SpanInputCheck.NoofSpans), MaxSlabDesNegMomShortTermRHS(SpanInputCheck.NoofSpans), LoadCaseShortTermLHS(SpanInputCheck.NoofSpans), LoadCaseShortTermRHS(SpanInputCheck.NoofSpans)
        ' The short-term arrays keep their values through Preserve. The two-dimensional short-term
        ' tables further down are cleared instead.
        ReDim Preserve MaxSlabShearShortTermLHS(SpanInputCheck.NoofSpans), MaxSlabShearShortTermRHS(SpanInputCheck.NoofSpans), MaxSlabPosMomShortTerm(SpanInputCheck.NoofSpans), MinSlabPosMomShortTerm(SpanInputCheck.NoofSpans), MaxSlabPosMomShortTermNegMomLHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxSlabPosMomShortTermShearLHS(SpanInputCheck.NoofSpans), MaxShortTermLiveLoad(SpanInputCheck.NoofSpans)
        'Short term  moment arrays pattern load 1
        ReDim Preserve MaxSlabNegMomShortTerm1LHS(SpanInputCheck.NoofSpans), MaxSlabNegMomShortTerm1RHS(SpanInputCheck.NoofSpans), MaxSlabDesNegMomShortTerm1LHS(SpanInputCheck.NoofSpans), MaxSlabDesNegMomShortTerm1RHS(SpanInputCheck.NoofSpans), LoadCaseShortTerm1LHS(SpanInputCheck.NoofSpans), LoadCaseShortTerm1RHS(SpanInputCheck.NoofSpans)
        ReDim Preserve MaxSlabShearShortTerm1LHS(SpanInputCheck.NoofSpans), MaxSlabShearShortTerm1RHS(SpanInputCheck.NoofSpans), MaxSlabPosMomShortTerm1(SpanInputCheck.NoofSpans), MinSlabPosMomShortTerm1(SpanInputCheck.NoofSpans), MaxShortTerm1LiveLoad(SpanInputCheck.NoofSpans)
        'Shear Vuc calculations
        ReDim Preserve dShearLHS(SpanInputCheck.NoofSpans), dShearRHS(SpanInputCheck.NoofSpans)
        ' LoadCaseDef and LoadCaseDefImpLd have one entry per span, keeping their values like the
        ' other one-dimensional arrays.
        ReDim Preserve LoadCaseDef(SpanInputCheck.NoofSpans), LoadCaseDefImpLd(SpanInputCheck.NoofSpans)
        ' IGrBeam and ICrBeam use the same NoofSpans + 1 bound as IBeam, so all three can share
        ' one index.
        ReDim Preserve IGrBeam(SpanInputCheck.NoofSpans + 1), ICrBeam(SpanInputCheck.NoofSpans + 1)
        ' The short-term tables use the same 2 × NoofSpans + 11 row bound as NegMomSlabLHS and its
        ' neighbours, so they line up row for row. All of them are zeroed here.
        ReDim ShortTermNegMomLHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShortTermNegMomRHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        ReDim ShortTermPosMom(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), MinShortTermPosMom(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        ReDim ShortTermShearLHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShortTermShearRHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        ReDim ShortTermLiveLoad(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShortTermPosMomPostn(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShortTermMidspanMoment(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        'Short term 1 results arrays
        ReDim ShortTerm1NegMomLHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShortTerm1NegMomRHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        ' The short-term 1 tables repeat the shape of the short-term tables. With NoofSpans = 2
        ' each one has 16 rows by 3 span columns.
        ReDim ShortTerm1PosMom(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), MinShortTerm1PosMom(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        ReDim ShortTerm1ShearLHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShortTerm1ShearRHS(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        ReDim ShortTerm1LiveLoad(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShortTerm1PosMomPostn(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans), ShortTerm1MidspanMoment(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        'Slab Load Arrays
        ReDim SlabLoad(2 * SpanInputCheck.NoofSpans + 11, SpanInputCheck.NoofSpans)
        'Longitudinal shear arrays
        ReDim SaveTsh(SpanInputCheck.NoofSpans, 7), SaveTysh(SpanInputCheck.NoofSpans, 7), SaveTyst(SpanInputCheck.NoofSpans, 7), SaveTysec(SpanInputCheck.NoofSpans, 7)
        ' The longitudinal shear tables have a fixed second bound of 7, which gives eight entries
        ' per span. With NoofSpans = 3 that is 32 zeroed cells per table.
        ReDim SaveT(SpanInputCheck.NoofSpans, 7), SaveBeta1(SpanInputCheck.NoofSpans, 7), SaveK(SpanInputCheck.NoofSpans, 7), Saveysh(SpanInputCheck.NoofSpans, 7), Saveycst(SpanInputCheck.NoofSpans, 7), SavePhimuo(SpanInputCheck.NoofSpans, 7)
        ReDim SaveMposSlab(SpanInputCheck.NoofSpans, 7), SaveMposSlabDef(SpanInputCheck.NoofSpans, 7)
        ' The bar diameter, spacing, Mcrit and reinforcement arrays on these lines keep their
        ' per-span values through Preserve.
        ReDim Preserve FlexBarDiaLHS(SpanInputCheck.NoofSpans), FlexBarDiaRHS(SpanInputCheck.NoofSpans), FlexBarDiaBandBeamLHS(SpanInputCheck.NoofSpans), FlexBarDiaBandBeamRHS(SpanInputCheck.NoofSpans), FlexBarDiaSpan(SpanInputCheck.NoofSpans)
        ReDim Preserve FlexBarSpacingLHS(SpanInputCheck.NoofSpans), FlexBarSpacingRHS(SpanInputCheck.NoofSpans), FlexBarSpacingSpan(SpanInputCheck.NoofSpans), FlexBarSpacingBandBeamLHS(SpanInputCheck.NoofSpans), FlexBarSpacingBandBeamRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve McritLHS(SpanInputCheck.NoofSpans), McritRHS(SpanInputCheck.NoofSpans), McritSpan(SpanInputCheck.NoofSpans), McritBandBeamLHS(SpanInputCheck.NoofSpans), McritBandBeamRHS(SpanInputCheck.NoofSpans)
        ReDim Preserve FlexNegReoLHS(SpanInputCheck.NoofSpans), FlexNegReoRHS(SpanInputCheck.NoofSpans), FlexNegReoSpan(SpanInputCheck.NoofSpans), FlexNegReoBandBeamLHS(SpanInputCheck.NoofSpans), FlexNegReoBandBeamRHS(SpanInputCheck.NoofSpans)
        ' MomWidth and ShearWidth have 13 entries per span, from 0 to 12, and are cleared on every
        ' call.
        ReDim MomWidth(SpanInputCheck.NoofSpans, 12), ShearWidth(SpanInputCheck.NoofSpans, 12)
        ' Ends the routine on the normal path so that control does not fall through into the error
        ' handler.
        Exit Sub

' Reached only through the On Error jump. Arrays resized before the failing statement keep their
' new bounds.
Label1:
        ' ErrorToString turns the error number into its message text. Only an exact match on this
        ' text ends the routine quietly, without messages or a save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        ' Any other error is shown to the user as its message text, followed by a second notice
        ' that the project will be saved.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' Saves the project after the two messages. There is no Resume, so the routine ends here
        ' and the arrays stay partly resized.
        FileManagement.SaveProject()
    End Sub

End Module
