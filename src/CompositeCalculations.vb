' Declares shared state only: scalar settings and flags, plus fixed-size arrays whose upper bounds
' are mostly 10 or 12, with two-dimensional tables pairing those bounds. No procedures appear
' here. Every member starts at its type default (zero, False, or Nothing for strings), except
' ThisForm and SpanSummary, which have initializers. Public members can be read and written from
' anywhere in the project, so nothing here enforces the order in which values are set and read.
Imports Microsoft.VisualBasic.PowerPacks
Partial Module CompositeCalculations
    ''' <summary>
    ''' In a VB comma list, a single As clause types every name in it, so W1C, W2C and W3C are all
    ''' Double.
    ''' </summary>
    Public W1C, W2C, W3C As Double
    ''' <summary>
    ''' All four load factors are Single, because the trailing As applies to each name in the list.
    ''' </summary>
    Public LiveLoadFac, DeadLoadFacMax, DeadLoadFac, DeadLoadFacMin As Single
    Public nz As Short
    Public ThisDesign As Boolean
    Public FailCriterion As String
    Public ThisNegReo As Short
    Private heightfac, widthfac As Double
    Public PhiPosMomMax As Single
    Public SlopeLHS_Point, SlopeRHS_Point As Single
    ''' <summary>
    ''' Dim at module level is private to this module, the same as Private. Only Public members are
    ''' visible outside it.
    ''' </summary>
    Dim PosMomPunchShear As Single
    Dim PunchShear As Single
    Dim MaxPointLoad As Single
    Dim MaxPointLoadDef As Single
    Public PointLoadExists As Boolean
    Dim ClearDiagrams As Boolean
    Public DPT As Double
    Public AA, PL As Single
    Dim StartMoving As Boolean
    Dim EndMoving As Boolean
    Public ThisPointLoadNumber As Short
    Dim NewNoofPointLoads As Short
    Dim NoDeadLoad As Boolean
    Public TotalLivePtLds As Short
    Public BendingDesign As Boolean
    Public NoofPointloads As Short
    Public Ln As Short
    Public Limit1 As Double
    Public Dead As String
    Public Live As String
    Public Limit2 As Double
    Public LoadnoPT As Short
    Public DeltaPt As Single
    Public ZoomSpan As String
    Public PatternNo As Short
    Public MaxImpLoadDef As Short
    Public Storage As Short
    Public AnalFormStart As Short
    Public AnalFormStartSlab As Short
    Public ScaleDrawLength, ScaleDrawHeight As Double
    Public TryBendingShear As Short
    Dim NoofMovLds As Short
    Dim ThisWheelSpacing As Single
    Dim ThisWheelLength As Single
    Dim TotalY As Short
    Dim MaximumSaved, MaxDefSaved As Boolean
    ''' <summary>
    ''' The explicit False matches the Boolean default, so the initializer does not change the
    ''' starting value.
    ''' </summary>
    Public SpanSummary As Boolean = False
    Dim PosShear1, PosShear2, PosShear3 As Single
    Dim MaxLimitsPos, NoofMaxPoints As Short
    Dim AnalyseDead As Boolean
    Dim Layer, Temperature As Single
    'Shear Force
    'Bond Shear Force
    'Span + Ve Moments
    'Redistribtion options
    'Shear Force
    'Design Shear Force
    'Span + Ve Moments
    ''' <summary>
    ''' This array is fixed at indices 0 to 10, giving 11 entries. It is Public, unlike MinSlabDef,
    ''' which is unsized and private to the module. A ReDim without Preserve would clear it.
    ''' </summary>
    Public MaxSlabDef(10) As Double
    Dim MovingLoad1, MovingLoad2 As Short
    Public ESlab(10) As Double
    Public SlabDeadLoad1(10), SlabDeadLoad2(10), SlabDeadLoad3(10) As Double
    'Design
    ''' <summary>
    ''' Per-load arrays from here on share the bound 12, giving indices 0 to 12 (13 entries). The
    ''' same index must refer to the same load in every one of them.
    ''' </summary>
    Public SlopeLHSPtload(12), SlopeRHSPtload(12) As Single
    Public MovLdAnalPos(12) As Short
    Public WheelWidth(12) As Single
    Public WheelLength(12) As Single
    Public WhichLiveLoadSpan(12) As Short
    Public PointLoadValue(12) As Single
    Public LoadClass(12) As String
    Public StartPoint(12), EndPoint(12) As Single
    Public LoadWidth(12), LoadLength(12), LineLoadWidth(12) As Single
    Public xcoordinate(12) As Single
    Public LineLoad(12) As Boolean
    Public PointLoad(12) As Boolean
    Public MovingLoad(12) As Boolean
    Public StaticLoad(12) As Boolean
    Public LoadArea(12), Linearea(12) As Single
    ''' <summary>
    ''' The bounds 10 and 12 give 11 by 13 (143) elements. The second index shares the per-load
    ''' bound, so it lines up with the one-dimensional per-load arrays.
    ''' </summary>
    Public PTLOnSpan(10, 12) As Single
    Public NoofPtloadonSpan(12) As Short
    Public PtLPosOnSpan(10, 12) As Single
    Public PtL(12), PA(12) As Single
    Public PtLdNo(10, 12) As Short
    Public AsecLt(10), AsecMod(10), AsecStr(10) As Single
    Public MidspanMoment(10) As Single
    Public Wheel(12) As Boolean
    ''' <summary>
    ''' Starts as the string "No" rather than Nothing, so string comparisons against it work before
    ''' anything assigns it.
    ''' </summary>
    Public ThisForm As String = "No"
    Dim SecReoPtLd(12) As String
    ''' <summary>
    ''' LinkedLoad has bound 2 (3 entries), unlike the 13-entry WhichLinkLoad beside it, so the two
    ''' are not parallel.
    ''' </summary>
    Dim WhichLinkLoad(12), LinkedLoad(2) As Short
    Dim VuPunchShear(12) As Single
    Dim MaxMomPunchShear(12) As Single
    Dim MaxMomPunchShearPos(12) As Single
    Dim MaxMomPunchShearWidth(12) As Single
    Dim MaxCorrPunchShear(12) As Single
    Dim MaxPerMomPunchShear(12) As Single
    Dim MaxEffDepMomPunchShear(12) As Single
    Dim MaxWidthMomPunchShear(12) As Single
    Dim MaxPunchShear(12) As Single
    Dim MaxPunchShearPos(12) As Single
    Dim MaxPunchShearWidth(12) As Single
    Dim MaxCorrMomPunchShear(12) As Single
    Dim MaxPerPunchShear(12) As Single
    Dim MaxEffDepPunchShear(12) As Single
    Dim MaxWidthPunchShear(12) As Single
    Dim SavePosMomMaxPA(10, 12) As Single
    Dim SavePosMomMaxShortPA(10, 12) As Single
    Dim MaxLoadSpanPosMom(12) As Short
    Dim MaxMaxShortTermLiveLoad(12) As Short
    ''' <summary>
    ''' The second bound 17 (18 entries) is shared with NoofDefPos, CC1DefLimit and CC2DefLimit,
    ''' which keeps those tables parallel.
    ''' </summary>
    Dim DefPosLimits(10, 17) As Single
    Dim NoofDefPos(17) As Short
    Dim CC1DefLimit(10, 17), CC2DefLimit(10, 17) As Single
    Dim SaveC3Dead(10), SaveC4Dead(10), SaveC5Dead(10), SaveC6Dead(10) As Single
    ''' <summary>
    ''' DrawLength and DrawType both have bound 32 (33 entries), so one index can address a length
    ''' and its type together.
    ''' </summary>
    Dim DrawLength(32) As Single
    Dim DrawType(32) As String
    Dim SpanLL(2) As Short
    ''' <summary>
    ''' LimitPos has 16 entries, matching LimitLoadValue, while the other three arrays here have
    ''' bound 5 (6 entries).
    ''' </summary>
    Dim LimitPos(15), PosMomPos(5), DeductPoints(5), AddPointMom(5) As Single
    Dim LimitLoadValue(15) As Single
    Dim PhiNegReoAsecLHS(10), PhiNegReoAsecRHS(10), PhiNegReoAsec(10) As Single
    Public alpha2(10) As Single
    ''' <summary>
    ''' Bound 11 gives these two arrays 12 entries, one more than the bound-10 arrays around them.
    ''' </summary>
    Public PhiNegMom(11), PhiNegMomBandBeam(11) As Single
    Public PhiNegReoLHS(10), PhiNegReoRHS(10), PhiNegReo(10), PhiPosMom(10) As Single
    Dim Temp(14), FireDist(14) As Short
    Dim Maximum As Double
    Dim MaximumPositive As Double
    Dim p As Double
    Dim q As Single
    Dim StartX, StartY As Single
    Dim TotalLength As Single
    Dim Y As Short
    Dim BSEsteel As Single
End Module
