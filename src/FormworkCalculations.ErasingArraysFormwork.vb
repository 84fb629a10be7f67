' Resets the stored results of the formwork beam calculations so that a new run starts from empty
' storage. The module-level arrays declared here hold moments, shears, reactions, load positions,
' combination results and self-weight results. Each is keyed by load case: 1, 2a, 2b, the 3kPa
' load, the concentrated load, the Q load and stacked material. ErasingArraysFormwork assigns
' Nothing to every array declared in this file, so each one must be ReDim'd again before it is
' indexed. It then zeroes HPPlusAllSpans in place rather than releasing it. With Option Strict
' Off, Double results can be stored into the Single arrays with implicit narrowing.
Option Strict Off
Option Explicit On

Imports System.Math
Partial Module FormworkCalculations
    ''' <summary>
    ''' Dim at module level makes each array Private to FormworkCalculations but shared by every
    ''' procedure of the partial module; until a ReDim each one is Nothing.
    ''' </summary>
    Dim Load1LHSSpanNegMomLHS(,) As Double
    Dim Load1SpanNegMomLHS(,) As Double
    Dim Load1SpanNegMomRHS(,) As Double
    Dim Load1RHSSpanNegMomRHS(,) As Double
    Dim Load1SpanPosMom(,) As Double
    Dim ReactionLHS1(,) As Double
    Dim ReactionRHS1(,) As Double
    Dim PosMom1(,) As Double
    Dim PosMom1NegMomLHS(,) As Double
    Dim PosMom1ShearLHS(,) As Double
    Dim NegMomLHS2a(,) As Double
    Dim NegMomRHS2a(,) As Double
    Dim Load2aLHSSpanNegMomLHS(,) As Double
    Dim Load2aSpanNegMomLHS(,) As Double
    Dim Load2aSpanNegMomRHS(,) As Double
    Dim Load2aRHSSpanNegMomRHS(,) As Double
    Dim Load2aSpanPosMom(,) As Double
    Dim ShearLHS2a(,) As Double
    Dim ShearRHS2a(,) As Double
    Dim ReactionLHS2a(,) As Double
    Dim ReactionRHS2a(,) As Double
    Dim PosMom2a(,) As Double
    Dim PosMom2aNegMomLHS(,) As Double
    Dim PosMom2aShearLHS(,) As Double
    Dim NegMomLHS2b(,) As Double
    Dim NegMomRHS2b(,) As Double
    Dim Load2bLHSSpanNegMomLHS(,) As Double
    Dim Load2bSpanNegMomLHS(,) As Double
    Dim Load2bSpanNegMomRHS(,) As Double
    Dim Load2bRHSSpanNegMomRHS(,) As Double
    Dim Load2bSpanPosMom(,) As Double
    Dim ShearLHS2b(,) As Double
    Dim ShearRHS2b(,) As Double
    Dim ReactionLHS2b(,) As Double
    Dim ReactionRHS2b(,) As Double
    Dim PosMom2b(,) As Double
    Dim PosMom2bNegMomLHS(,) As Double
    Dim PosMom2bShearLHS(,) As Double
    ''' <summary>
    ''' Three-dimensional Single arrays, unlike the two-dimensional Double arrays around them;
    ''' values written here are held at single precision.
    ''' </summary>
    Dim SaveNegMom1kPa(,,) As Single
    Dim SaveShearLHS1kPa(,,) As Single
    Dim SaveShearRHS1kPa(,,) As Single
    Dim NegMomLHS1(,) As Double
    Dim NegMomRHS1(,) As Double
    Dim ShearLHS1(,) As Double
    Dim ShearRHS1(,) As Double

    ''' <summary>
    ''' The only String array in this group; it is released along with the numeric arrays.
    ''' </summary>
    Dim IAdd(,) As String
    ''' <summary>
    ''' The W1, W2 and W3 prefixes repeat the same NegMomLHS, NegMomRHS and PosMom names for cases
    ''' 1, 2a and 2b, giving nine names per case.
    ''' </summary>
    Dim W1NegMomLHS1(,) As Single
    Dim W2NegMomLHS1(,) As Single
    Dim W3NegMomLHS1(,) As Single
    Dim W1NegMomRHS1(,) As Single
    Dim W2NegMomRHS1(,) As Single
    Dim W3NegMomRHS1(,) As Single
    Dim W1PosMom1(,) As Single
    Dim W2PosMom1(,) As Single
    Dim W3PosMom1(,) As Single
    Dim W1NegMomLHS2a(,) As Single
    Dim W2NegMomLHS2a(,) As Single
    Dim W3NegMomLHS2a(,) As Single
    Dim W1NegMomRHS2a(,) As Single
    Dim W2NegMomRHS2a(,) As Single
    Dim W3NegMomRHS2a(,) As Single
    Dim W1PosMom2a(,) As Single
    Dim W2PosMom2a(,) As Single
    Dim W3PosMom2a(,) As Single
    Dim W1NegMomLHS2b(,) As Single
    Dim W2NegMomLHS2b(,) As Single
    Dim W3NegMomLHS2b(,) As Single
    Dim W1NegMomRHS2b(,) As Single
    Dim W2NegMomRHS2b(,) As Single
    Dim W3NegMomRHS2b(,) As Single
    Dim W1PosMom2b(,) As Single
    Dim W2PosMom2b(,) As Single
    Dim W3PosMom2b(,) As Single
    Dim LoadPosition3kPaPosMom(,) As Double
    Dim LoadPosition3kPaNegMomLHS(,) As Double
    Dim LoadPosition3kPaNegMomRHS(,) As Double
    Dim NegMom3kPaLHS(,) As Double
    'Formwork 3kPa Bending Moment at RHS of Span
    Dim NegMom3kPaRHS(,) As Double
    Dim Shear3kPaLHS(,) As Double
    Dim Shear3kPaRHS(,) As Double
    ''' <summary>
    ''' Reactions are stored as Single while moments and shears are Double, so a Double assigned
    ''' here is rounded to about seven significant digits.
    ''' </summary>
    Dim Reaction3kPaLHS(,) As Single
    Dim Reaction3kPaRHS(,) As Single
    Dim ShearLHS3kPaPosMom(,) As Double
    Dim NegMomLHS3kPaPosMom(,) As Double
    Dim PosMom3kPa(,) As Double
    'Concentrated Load
    Dim NegMomConcLHS(,) As Double
    Dim NegMomConcRHS(,) As Double
    Dim ConcLoadLHSSpanNegMomLHS(,) As Double
    Dim ConcLoadSpanNegMomLHS(,) As Double
    Dim ConcLoadRHSSpanNegMomRHS(,) As Double
    Dim ConcLoadSpanNegMomRHS(,) As Double
    Dim ShearLHSConcPosMom(,) As Double
    Dim NegMomLHSConcPosMom(,) As Double
    Dim ConcLoadPosMom(,) As Double
    Dim ShearConcLHS(,) As Double
    Dim ShearConcRHS(,) As Double
    Dim ReacConcLHS(,) As Single
    Dim ReacConcRHS(,) As Single
    ''' <summary>
    ''' PosMomConc is Single, unlike PosMomQ and the other positive-moment arrays, which are Double.
    ''' </summary>
    Dim PosMomConc(,) As Single
    Dim NegMomQLHS(,) As Double
    Dim NegMomQRHS(,) As Double
    Dim LoadQLHSSpanNegMomLHS(,) As Double
    Dim LoadQSpanNegMomLHS(,) As Double
    Dim LoadQSpanNegMomRHS(,) As Double
    Dim LoadQRHSSpanNegMomRHS(,) As Double
    Dim ShearLHSQPosMom(,) As Double
    Dim NegMomLHSQPosMom(,) As Double
    Dim LoadQPosMom(,) As Double
    Dim ShearQLHS(,) As Double
    Dim ShearQRHS(,) As Double
    Dim ReacQLHS(,) As Single
    Dim ReacQRHS(,) As Single
    Dim PosMomQ(,) As Double
    'Stacked Material
    Dim NegMomStackdMatLHS(,) As Double
    Dim NegMomStackdMatRHS(,) As Double
    Dim LoadStackdMatLHSSpanNegMomLHS(,) As Double
    Dim LoadStackdMatSpanNegMomLHS(,) As Double
    Dim LoadStackdMatSpanNegMomRHS(,) As Double
    Dim LoadStackdMatRHSSpanNegMomRHS(,) As Double
    Dim PosMomStackdMat(,) As Double
    Dim ShearStackdMatLHS(,) As Double
    Dim ShearStackdMatRHS(,) As Double
    Dim ReacStackdMatLHS(,) As Single
    Dim ReacStackdMatRHS(,) As Single
    Dim ShearLHSStackdMatPosMom(,) As Double
    Dim NegMomLHSStackdMatPosMom(,) As Double
    Dim LoadStackdMatPosMom(,) As Double
    ' Combination
    Dim C1Def(,) As Double
    Dim C2Def(,) As Double
    Dim C3Def(,) As Double
    Dim C4Def(,) As Double
    Dim C5Def(,) As Double
    Dim C6Def(,) As Double
    'Self Weight
    Dim NegMomSelfWtLHS(,) As Double
    Dim NegMomSelfWtRHS(,) As Double
    Dim ShearSelfWtLHS(,) As Double
    Dim ShearSelfWtRHS(,) As Double
    Dim ReacSelfWtLHS(,) As Single
    Dim ReacSelfWtRHS(,) As Single
    Dim ShearForceLHS(,) As Double
    Dim ShearForceRHS(,) As Double
    Dim ReactionLHS(,) As Single
    Dim ReactionRHS(,) As Single
    ''' <summary>
    ''' These two are one-dimensional, unlike the other moment arrays, so any ReDim for them takes a
    ''' single bound.
    ''' </summary>
    Dim NegativeMoment3kPaLHS() As Double
    Dim NegativeMoment3kPaRHS() As Double

    ''' <summary>
    ''' Releases every result array declared in this file and zeroes HPPlusAllSpans; afterwards
    ''' UBound on a released array throws ArgumentNullException and indexing throws
    ''' NullReferenceException until it is ReDim'd.
    ''' </summary>
    Public Sub ErasingArraysFormwork()
        ' Assigning Nothing drops the reference, unlike zeroing, so the memory can be reclaimed
        ' once nothing else refers to the array. ReDim, with or without Preserve, on a Nothing
        ' array simply allocates a new one.
        Load1LHSSpanNegMomLHS = Nothing
        Load1SpanNegMomLHS = Nothing
        Load1SpanNegMomRHS = Nothing
        Load1RHSSpanNegMomRHS = Nothing
        Load1SpanPosMom = Nothing
        ReactionLHS1 = Nothing
        ReactionRHS1 = Nothing
        PosMom1 = Nothing
        PosMom1NegMomLHS = Nothing
        PosMom1ShearLHS = Nothing
        NegMomLHS2a = Nothing
        NegMomRHS2a = Nothing
        Load2aLHSSpanNegMomLHS = Nothing
        Load2aSpanNegMomLHS = Nothing
        Load2aSpanNegMomRHS = Nothing
        Load2aRHSSpanNegMomRHS = Nothing
        Load2aSpanPosMom = Nothing
        ShearLHS2a = Nothing
        ShearRHS2a = Nothing
        ReactionLHS2a = Nothing
        ReactionRHS2a = Nothing
        PosMom2a = Nothing
        PosMom2aNegMomLHS = Nothing
        PosMom2aShearLHS = Nothing
        NegMomLHS2b = Nothing
        NegMomRHS2b = Nothing
        Load2bLHSSpanNegMomLHS = Nothing
        Load2bSpanNegMomLHS = Nothing
        Load2bSpanNegMomRHS = Nothing
        Load2bRHSSpanNegMomRHS = Nothing
        Load2bSpanPosMom = Nothing
        ShearLHS2b = Nothing
        ShearRHS2b = Nothing
        ReactionLHS2b = Nothing
        ReactionRHS2b = Nothing
        PosMom2b = Nothing
        PosMom2bNegMomLHS = Nothing
        PosMom2bShearLHS = Nothing
        ' The three-dimensional Single arrays are released the same way; their shape is fixed
        ' again by the next ReDim.
        SaveNegMom1kPa = Nothing
        SaveShearLHS1kPa = Nothing
        SaveShearRHS1kPa = Nothing

        ' Releasing IAdd leaves the array reference empty rather than filling it with empty
        ' strings.
        IAdd = Nothing
        W1NegMomLHS1 = Nothing
        W2NegMomLHS1 = Nothing
        W3NegMomLHS1 = Nothing
        W1NegMomRHS1 = Nothing
        W2NegMomRHS1 = Nothing
        W3NegMomRHS1 = Nothing
        W1PosMom1 = Nothing
        W2PosMom1 = Nothing
        W3PosMom1 = Nothing
        W1NegMomLHS2a = Nothing
        W2NegMomLHS2a = Nothing
        W3NegMomLHS2a = Nothing
        W1NegMomRHS2a = Nothing
        W2NegMomRHS2a = Nothing
        W3NegMomRHS2a = Nothing
        W1PosMom2a = Nothing
        W2PosMom2a = Nothing
        W3PosMom2a = Nothing
        W1NegMomLHS2b = Nothing
        W2NegMomLHS2b = Nothing
        W3NegMomLHS2b = Nothing
        W1NegMomRHS2b = Nothing
        W2NegMomRHS2b = Nothing
        W3NegMomRHS2b = Nothing
        W1PosMom2b = Nothing
        W2PosMom2b = Nothing
        W3PosMom2b = Nothing
        ' These four case-1 arrays are declared after the SaveShear arrays but are cleared here,
        ' after the W arrays; the order has no effect because each assignment is independent.
        NegMomLHS1 = Nothing
        NegMomRHS1 = Nothing
        ShearLHS1 = Nothing
        ShearRHS1 = Nothing

        ' The 3kPa group covers load positions, end moments, shears, reactions and the
        ' positive-moment results.
        LoadPosition3kPaPosMom = Nothing
        LoadPosition3kPaNegMomLHS = Nothing
        LoadPosition3kPaNegMomRHS = Nothing
        NegMom3kPaLHS = Nothing
        'Formwork 3kPa Bending Moment at RHS of Span
        NegMom3kPaRHS = Nothing
        Shear3kPaLHS = Nothing
        Shear3kPaRHS = Nothing
        Reaction3kPaLHS = Nothing
        Reaction3kPaRHS = Nothing
        ShearLHS3kPaPosMom = Nothing
        NegMomLHS3kPaPosMom = Nothing
        PosMom3kPa = Nothing

        'Concentrated Load
        NegMomConcLHS = Nothing
        NegMomConcRHS = Nothing
        ConcLoadLHSSpanNegMomLHS = Nothing
        ConcLoadSpanNegMomLHS = Nothing
        ConcLoadRHSSpanNegMomRHS = Nothing
        ConcLoadSpanNegMomRHS = Nothing
        ShearLHSConcPosMom = Nothing
        NegMomLHSConcPosMom = Nothing
        ConcLoadPosMom = Nothing
        ShearConcLHS = Nothing
        ShearConcRHS = Nothing
        ReacConcLHS = Nothing
        ReacConcRHS = Nothing
        PosMomConc = Nothing
        NegMomQLHS = Nothing
        NegMomQRHS = Nothing
        LoadQLHSSpanNegMomLHS = Nothing
        LoadQSpanNegMomLHS = Nothing
        LoadQSpanNegMomRHS = Nothing
        LoadQRHSSpanNegMomRHS = Nothing
        ShearLHSQPosMom = Nothing
        NegMomLHSQPosMom = Nothing
        LoadQPosMom = Nothing
        ShearQLHS = Nothing
        ShearQRHS = Nothing
        ReacQLHS = Nothing
        ReacQRHS = Nothing
        PosMomQ = Nothing
        'Stacked Materials
        NegMomStackdMatLHS = Nothing
        NegMomStackdMatRHS = Nothing
        LoadStackdMatLHSSpanNegMomLHS = Nothing
        LoadStackdMatSpanNegMomLHS = Nothing
        LoadStackdMatSpanNegMomRHS = Nothing
        LoadStackdMatRHSSpanNegMomRHS = Nothing
        PosMomStackdMat = Nothing
        ShearStackdMatLHS = Nothing
        ShearStackdMatRHS = Nothing
        ReacStackdMatLHS = Nothing
        ReacStackdMatRHS = Nothing
        ShearLHSStackdMatPosMom = Nothing
        NegMomLHSStackdMatPosMom = Nothing
        LoadStackdMatPosMom = Nothing
        ' Combination
        C1Def = Nothing
        C2Def = Nothing
        C3Def = Nothing
        C4Def = Nothing
        C5Def = Nothing
        C6Def = Nothing
        'Self Weight
        NegMomSelfWtLHS = Nothing
        NegMomSelfWtRHS = Nothing
        ShearSelfWtLHS = Nothing
        ShearSelfWtRHS = Nothing
        ReacSelfWtLHS = Nothing
        ReacSelfWtRHS = Nothing
        ShearForceLHS = Nothing
        ShearForceRHS = Nothing
        ReactionLHS = Nothing
        ReactionRHS = Nothing
        ' The one-dimensional 3kPa negative-moment arrays are the last of the arrays declared in
        ' this file to be released.
        NegativeMoment3kPaLHS = Nothing
        NegativeMoment3kPaRHS = Nothing
        ' Unlike the Nothing assignments, Array.Clear keeps HPPlusAllSpans allocated at its
        ' current length and sets each element to its type's default, zero for numbers. For
        ' example, a length-5 array stays length 5 with all five elements reset. Array.Clear
        ' throws ArgumentNullException if HPPlusAllSpans is Nothing, so it must already be
        ' allocated when this runs.
        Array.Clear(HPPlusAllSpans, 0, HPPlusAllSpans.Length)
    End Sub
End Module
