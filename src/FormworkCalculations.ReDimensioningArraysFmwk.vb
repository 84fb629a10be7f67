Partial Module FormworkCalculations



	''This module contains code which carries out the code based calculations for formwork
	'' ----------------------------------------------------------------------------------------------
	''The calculations are based on analysis of continuous beam spans. Depending on the end support 
	''condition the program decides which 
	''span beam analysis coefficients to use. This will always require an interior beam of 3 spans.
	''The end span condition can be either an end span 1 or end span 2. The analysis tables are listed 
	''below.
	''    Interior       End Span 1       End Span 2                   
	''     L1   L2  L3   L1   L2   L3    L1    L2    L3                           
	''     o    o   o    o    o    o     o     o     o                           
	''     1 -0.5 0 -0.5 0.41 0
	''	                   0   -1     0  -1
	''	                   0    1     0  
	''	                   0  -1.14   0 -0.059    0.25 
	''-0.5 1     -0.5 0.45 1     0.045-0.12 1.14 -0.12
	''	                   0   -0.8   0  -0.02
	''	                   0    0     0   0
	''-0.5 0     -0.5 0.58 0     0.105-0.36 0    -0.36
	''	                   0   0.128  0   0     -0.045 0.2 0.0925
	''	                   0    0     0   0
	''	                   0   0.73   0   0.17  -0.08  0.8 -0.08
	'' 0.4 0      0.4 0.54 0     0.23 -0.04 0    -0.02
	''	                   0   0.04   0  0.04    0.015
	''	                   0   -0.25  0  -0.11   0.11
	''      0.6       0.6       0.6                   

	''' <summary>
	''' Resizes every per-block, per-span result array to the current block count and longest block.
	''' Call it after any change to NoofBlocks or SpansInBlock and before the formwork checks read
	''' these arrays. Until it runs, the module arrays declared above without bounds are Nothing.
	''' </summary>
	Public Sub ReDimensioningArraysFmwk()


		''This routine will redimension the arrays depending on how many blocks and spans
		''The user has selected. Either from input starting or changes after the initial input.
		''It does not redimension the arrays used for the calculated results from the input results
		''. The minimum number of blocks and spans are dimensioned in the declarations in the module.
		On Error GoTo ErrorHandler
		' A zero block count is raised to 1 so every array keeps at least one block row and the
		' loop below runs once.
		If NoofBlocks = 0 Then
			NoofBlocks = 1
		End If
		' Starting at 1 keeps the span bound at least 1 even when every block reports zero spans.
		MaxNoofSpansInBlock = 1
		' Every block is sized to the longest block. For example, blocks with 2, 5 and 3 spans all
		' get span indices up to 5. SpansInBlock must have an element for each index from 1 to
		' NoofBlocks, or the error handler runs.
		For n = 1 To NoofBlocks
			If SpansInBlock(n) > MaxNoofSpansInBlock Then MaxNoofSpansInBlock = SpansInBlock(n)
		Next
		' VB arrays start at 0, so bounds of (NoofBlocks, MaxNoofSpansInBlock) allow 1-based block
		' and span indices with row and column 0 spare. For example, 3 blocks and 4 spans give 4 x
		' 5 elements. Preserve keeps values already stored, but once an array exists only its last
		' dimension may change size. An array that is still Nothing takes any shape, so when the
		' block count has changed since the arrays were sized they are erased first and start at zero.
		If Not Load1LHSSpanNegMomLHS Is Nothing AndAlso UBound(Load1LHSSpanNegMomLHS, 1) <> NoofBlocks Then ErasingArraysFormwork()
		ReDim Preserve Load1LHSSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load1SpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load1SpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load1RHSSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load1SpanPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReactionLHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReactionRHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom1NegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom1ShearLHS(NoofBlocks, MaxNoofSpansInBlock)

		ReDim Preserve NegMomLHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomRHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2aLHSSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2aSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2aSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2aRHSSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2aSpanPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearLHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearRHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReactionLHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReactionRHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom2aNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom2aShearLHS(NoofBlocks, MaxNoofSpansInBlock)

		ReDim Preserve NegMomLHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomRHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2bLHSSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2bSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2bSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2bRHSSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Load2bSpanPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearLHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearRHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReactionLHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReactionRHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom2bNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom2bShearLHS(NoofBlocks, MaxNoofSpansInBlock)

		' The last dimension has one more slot than the other span arrays, so 4 spans allow index
		' 5. The middle dimension is fixed at 0 to 10 whatever the input.
		ReDim Preserve SaveNegMom1kPa(NoofBlocks, 10, MaxNoofSpansInBlock + 1)
		ReDim Preserve SaveShearLHS1kPa(NoofBlocks, 10, MaxNoofSpansInBlock)
		ReDim Preserve SaveShearRHS1kPa(NoofBlocks, 10, MaxNoofSpansInBlock)

		ReDim Preserve IAdd(NoofBlocks, MaxNoofSpansInBlock)

		''Variable redundant
		ReDim Preserve W1NegMomLHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W2NegMomLHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W3NegMomLHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W1NegMomRHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W2NegMomRHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W3NegMomRHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W1PosMom1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W2PosMom1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W3PosMom1(NoofBlocks, MaxNoofSpansInBlock)

		ReDim Preserve W1NegMomLHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W2NegMomLHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W3NegMomLHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W1NegMomRHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W2NegMomRHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W3NegMomRHS2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W1PosMom2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W2PosMom2a(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W3PosMom2a(NoofBlocks, MaxNoofSpansInBlock)

		ReDim Preserve W1NegMomLHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W2NegMomLHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W3NegMomLHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W1NegMomRHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W2NegMomRHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W3NegMomRHS2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W1PosMom2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W2PosMom2b(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve W3PosMom2b(NoofBlocks, MaxNoofSpansInBlock)

		''Variables static used  need to be put in here
		ReDim Preserve NegMomLHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomRHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearLHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearRHS1(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadPosition3kPaPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadPosition3kPaNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadPosition3kPaNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMom3kPaLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMom3kPaRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Shear3kPaLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Shear3kPaRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Reaction3kPaLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve Reaction3kPaRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearLHS3kPaPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomLHS3kPaPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMom3kPa(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomConcLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomConcRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ConcLoadLHSSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ConcLoadSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ConcLoadRHSSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ConcLoadSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearLHSConcPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomLHSConcPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ConcLoadPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearConcLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearConcRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReacConcLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReacConcRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMomConc(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomQLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomQRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadQLHSSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadQSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadQSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadQRHSSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearLHSQPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomLHSQPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadQPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearQLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearQRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReacQLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReacQRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMomQ(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomStackdMatLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomStackdMatRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadStackdMatLHSSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadStackdMatSpanNegMomLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadStackdMatSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadStackdMatRHSSpanNegMomRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve PosMomStackdMat(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearStackdMatLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearStackdMatRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReacStackdMatLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReacStackdMatRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearLHSStackdMatPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomLHSStackdMatPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve LoadStackdMatPosMom(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve C1Def(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve C2Def(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve C3Def(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve C4Def(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve C5Def(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve C6Def(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomSelfWtLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve NegMomSelfWtRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearSelfWtLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ShearSelfWtRHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReacSelfWtLHS(NoofBlocks, MaxNoofSpansInBlock)
		ReDim Preserve ReacSelfWtRHS(NoofBlocks, MaxNoofSpansInBlock)
		' These four carry no block index. Their first dimension is fixed at 0 to 10, and only the
		' span dimension follows the input, so their contents are shared by all blocks.
		ReDim Preserve ShearForceLHS(10, MaxNoofSpansInBlock)
		ReDim Preserve ShearForceRHS(10, MaxNoofSpansInBlock)
		ReDim Preserve ReactionLHS(10, MaxNoofSpansInBlock)
		ReDim Preserve ReactionRHS(10, MaxNoofSpansInBlock)
		' These are one-dimensional and indexed by span alone, so they are shared across blocks.
		ReDim Preserve NegativeMoment3kPaLHS(MaxNoofSpansInBlock)
		ReDim Preserve NegativeMoment3kPaRHS(MaxNoofSpansInBlock)
		' This skips the handler on normal completion.
		Exit Sub
' This handles any error raised in this routine. Arrays resized before the failing statement keep
' their new size, and the rest keep their old size.
ErrorHandler:   ' Error-handling routine.
		' The test matches the message text for the error number, so a cancellation is recognised
		' only while that text is unchanged. A cancellation returns without a message or a save.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			' Any other error is shown to the user, and then the project is saved before the
			' routine returns.
			MsgBox(ErrorToString(Err.Number))
			MsgBox("Please contact Northwind Deck Supplies for advice. The project data will now be saved.")
			SaveProject()

		End If
	End Sub

End Module
