Option Strict Off
Option Explicit On
Imports System.Math
Partial Module FormworkCalculations

    'Load 1
    'Load 1 - Positive Moments

    'Reactions

    'Load 1 - Negative moments [Positive moments program IDEAL deflection = 0]
    'Load on right span cant. (LHSSRNegMomLHS)
    'Static moments on left of support on right span cantilever e.g. SR
    'Load 2


    'Load 2


    'Deflection Coefficients Arrays
    'Intermediate Spans Positive Moments
    'Intermediate Spans Negative Moments
    'End Spans Positive Moments
    'End Spans Negative Moments (only two)
    'Utility Variables



    Public Sub NewProjectFmwkZeros()

        ' Any runtime error, such as an index beyond an array's bounds, jumps to ArrayErr. Zeroing
        ' stops at that point, and no Resume returns to finish it.
        On Error GoTo ArrayErr

        ErasingArraysFormwork()

        MoveProps = False
        ' Both dimensions are fixed at 1 to 10, whatever the block and span counts. These four
        ' arrays must reach index 10 in both dimensions, or the error handler runs.
        For n = 1 To 10
            For Num = 1 To 10
                wDef(n, Num) = 0
                w1cDef(n, Num) = 0
                w2cDef(n, Num) = 0
                w3cDef(n, Num) = 0
            Next Num
        Next n


        TooManySpans = 0
        ' Forces at least one block so the loops below run once. Without it, no SpansInBlock entry
        ' would be read.
        If NoofBlocks = 0 Then NoofBlocks = 1


        ' Starts at 1 so the redimension sees at least one span even when every block has none.
        ' For example, SpansInBlock = {3, 5} gives 5, and {0, 0} gives 1.
        MaxNoofSpansInBlock = 1
        For n = 1 To NoofBlocks
            If SpansInBlock(n) > MaxNoofSpansInBlock Then MaxNoofSpansInBlock = SpansInBlock(n)
        Next n


        ' MaxNoofSpansInBlock is zeroed only after this call. Anything this call reads therefore
        ' sees at least 1.
        ReDimensioningArraysFmwk()
        ' With no spans at all, the inner loop runs zero times, so each block only has its span
        ' count cleared.
        If NoofSpans = 0 Then MaxNoofSpansInBlock = 0

        For n = 1 To NoofBlocks

            If NoofSpans = 0 Then SpansInBlock(n) = 0

            For Num = 1 To MaxNoofSpansInBlock
                OriginalSpanNo(n, Num) = 0

                'BlockSlabDepthIn
                BlockSlabDepth(n, Num) = 0

                'Span Lengths Block Mode
                BlockSpan(n, Num) = 0

                'Supports Block Mode
                BlockSupIntEndCont(n, Num) = 0
                ' Supports outnumber spans by one, so three spans clear supports 1 to 4. The
                ' second dimension must reach MaxNoofSpansInBlock + 1.
                BlockSupIntEndCont(n, Num + 1) = 0

                'Old Concrete Weight Arrays
                OldConcWt(n, Num) = 0

                'Load 1
                'Load 1 - Negative Moments
                NegMomLHS1(n, Num) = 0
                NegMomRHS1(n, Num) = 0

                'Shear at supports
                ShearLHS1(n, Num) = 0
                ShearRHS1(n, Num) = 0
                'Load 1 - Positive Moments
                Load1LHSSpanNegMomLHS(n, Num) = 0
                Load1SpanNegMomLHS(n, Num) = 0
                Load1SpanNegMomRHS(n, Num) = 0
                Load1RHSSpanNegMomRHS(n, Num) = 0
                Load1SpanPosMom(n, Num) = 0
                'Reactions
                ReactionLHS1(n, Num) = 0
                ReactionRHS1(n, Num) = 0
                'Load 1 - Negative moments
                PosMom1(n, Num) = 0
                'Load on right span cant. (LHSSRNegMomLHS)
                'Static moments on left of support on right span cantilever
                PosMom1NegMomLHS(n, Num) = 0
                PosMom1ShearLHS(n, Num) = 0
                'Load 2A negative moments
                NegMomLHS2a(n, Num) = 0
                NegMomRHS2a(n, Num) = 0
                'Load 2
                Load2aLHSSpanNegMomLHS(n, Num) = 0
                Load2aSpanNegMomLHS(n, Num) = 0
                Load2aSpanNegMomRHS(n, Num) = 0
                Load2aRHSSpanNegMomRHS(n, Num) = 0
                Load2aSpanPosMom(n, Num) = 0
                ShearLHS2a(n, Num) = 0
                ShearRHS2a(n, Num) = 0
                ReactionLHS2a(n, Num) = 0
                ReactionRHS2a(n, Num) = 0
                PosMom2a(n, Num) = 0
                PosMom2aNegMomLHS(n, Num) = 0
                PosMom2aShearLHS(n, Num) = 0
                'Load 2B negative moments
                NegMomLHS2b(n, Num) = 0
                NegMomRHS2b(n, Num) = 0
                'Load 2
                Load2bLHSSpanNegMomLHS(n, Num) = 0
                Load2bSpanNegMomLHS(n, Num) = 0
                Load2bSpanNegMomRHS(n, Num) = 0
                Load2bRHSSpanNegMomRHS(n, Num) = 0
                Load2bSpanPosMom(n, Num) = 0
                ShearLHS2b(n, Num) = 0
                ShearRHS2b(n, Num) = 0
                ReactionLHS2b(n, Num) = 0
                ReactionRHS2b(n, Num) = 0
                PosMom2b(n, Num) = 0
                PosMom2bNegMomLHS(n, Num) = 0
                PosMom2bShearLHS(n, Num) = 0


                LoadPosition3kPaPosMom(n, Num) = 0
                LoadPosition3kPaNegMomLHS(n, Num) = 0
                LoadPosition3kPaNegMomRHS(n, Num) = 0
                'Deflection Coefficients Arrays
                'Intermediate Spans Positive Moments
                MaxDef(n, Num) = 0
                Deflection(n, Num) = 0
                NegMomDefLHS(n, Num) = 0
                NegMomDefRHS(n, Num) = 0
                ShearDefLHS(n, Num) = 0
                ShearDefRHS(n, Num) = 0
                'Intermediate Spans Negative Moments
                'End Spans Positive Moments
                wDef(n, Num) = 0
                C1Def(n, Num) = 0
                C2Def(n, Num) = 0
                'End Spans Negative Moments (only two)
                FmwkOK(n, Num) = 0
                IdeckDef(n, Num) = 0
            Next Num
        Next n
ArrayEscape:
        Exit Sub
ArrayErr:
        ' Matches on the message text, not the number. A cancel leaves quietly, without the
        ' message boxes or saving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            GoTo ArrayEscape
        Else
            ' For any other error, the message is shown before the project is saved. The sub then
            ' ends with the remaining arrays only partly cleared.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Fabrikam Decking Co for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub

End Module
