Option Strict Off
Option Explicit On

Partial Module FormworkCalculations

    ''' <summary>
    ''' Takes no arguments and returns nothing. Every input is read from SpanInputCheck and shared
    ''' arrays, and every result is written back to shared arrays, so the span, support and load
    ''' data must be filled before the call. Blocks are processed one after another, and each block
    ''' is finished, including DesignActions, before the next one starts. Any runtime error after
    ''' the handler is armed jumps to ErrHandler, which may save the project.
    ''' </summary>
    Public Sub AnalyseFmwk()
        'Peform formwork analysis
        'w = UDL
        'L = Span length

        Dim PosMom, Conc3LHSShear As Double
        ' AA, BB and CCSpan record which single loaded span gave the governing left-end hogging,
        ' right-end hogging and positive moment in the Q and stacked material searches. The second
        ' stage of each search skips that span so that its load is not added twice.
        Dim AA, BB, CCSpan As Short
        ' FF and FI are load factors for the Q search. FF scales the single governing span and FI
        ' scales each further span added to it. Under AS both are 1; under BS they depend on span
        ' length and have lower bounds. FF is later reused to hold the total load on the span of
        ' interest during the positive moment search.
        Dim FF, FI As Double
        Dim f, g, h As Short
        Dim i As Short 'Iteration Count
        ' Indices run from 0 to 10 and spans are numbered from 1, so these local tables hold up to
        ' ten spans. j is turned into distribution factors K and M at each span's left and right
        ' support.
        Dim j(10) As Single 'Stiffness Factor for beam
        Dim K(10), M(10) As Single 'Distribution factors for beam
        ' Bal1LHS(g, h) is the moment carried over to the left end of span g in distribution pass
        ' h, and Bal2LHS(g, h) is the moment carried to its right end. The second index is the
        ' pass number, which runs from 1 to 10.
        Dim Bal1LHS(10, 10), Bal2LHS(10, 10) As Single 'Carry over moments
        ' Px1 and Py1 are the left and right end shears of each span for the current strip
        ' position, and Pv2 and Pv3 are the matching left and right support reactions. All four
        ' are overwritten at every position of the moving strip.
        Dim Px1(10), Py1(10), Pv2(10), Pv3(10) As Single 'Shears and reactions under strip load

        ' Armed after the local declarations, so that any runtime error raised below ends in
        ' ErrHandler instead of reaching the caller.
        On Error GoTo ErrHandler

        ' Working values for the envelope searches. They are reset for every span of interest f
        ' and copied to the block-and-span result arrays at the end of each search. Names starting
        ' Conc1 track the left-end hogging case, Conc2 the right-end case and Conc3 the governing
        ' positive moment.
        Dim Conc1LHSNegMom, Conc1RHSNegMom As Double
        Dim Conc1ShearLoad1, Conc1ShearLoad2, Conc2ShearLoad1, Conc2ShearLoad2 As Double
        Dim Conc3PositiveMoment, Conc3LHSMoment, Conc3LHSLoad As Double
        Dim Conc1Moment, Conc2Moment, Conc2LHSShear, Conc2RHSShear As Double
        Dim Conc1LHSShear, Conc1RHSShear As Single
        Dim Conc1Shear, Conc2Shear As Double
        Dim Conc1Reac, Conc1Reac2 As Single
        ' LengthOfBlock is the total length of all spans in the block and bounds the moving strip.
        ' Load1 is the distance from the block start to the left support of the current span.
        Dim LengthOfBlock, Load1 As Double
        ' Candidate positions along a span, in metres: roots of the zero-slope cubic or zero-shear
        ' points. The value -1000 marks a position that lies off the span and must be ignored.
        Dim y1pre, y2pre, y3pre As Double
        ' Set to 1 while SelfwtDeck already includes the extra rib self weight. The per-block
        ' adjustment further down uses it to add or remove that extra at most once.
        Dim NoHPPlusEnds As Short

        ' Clears every result array for every block and span before any block is analysed, so
        ' values from a previous run cannot remain in entries that a later stage only partly
        ' updates. The arrays are grouped by load case. Each group keeps end moments, shears,
        ' reactions, the loads or positions that governed and the positive moment.
        For g = 1 To SpanInputCheck.NoofBlocks   'for each block
            For f = 1 To SpanInputCheck.SpansInBlock(g)
                NegMomLHS1(g, f) = 0
                NegMomRHS1(g, f) = 0
                ShearLHS1(g, f) = 0
                ShearRHS1(g, f) = 0
                Load1LHSSpanNegMomLHS(g, f) = 0
                Load1SpanNegMomLHS(g, f) = 0
                Load1SpanNegMomRHS(g, f) = 0
                Load1RHSSpanNegMomRHS(g, f) = 0
                Load1SpanPosMom(g, f) = 0
                ReactionLHS1(g, f) = 0
                ReactionRHS1(g, f) = 0
                PosMom1(g, f) = 0
                PosMom1NegMomLHS(g, f) = 0
                PosMom1ShearLHS(g, f) = 0


                NegMomLHS2a(g, f) = 0
                NegMomRHS2a(g, f) = 0
                Load2aLHSSpanNegMomLHS(g, f) = 0
                Load2aSpanNegMomLHS(g, f) = 0
                Load2aSpanNegMomRHS(g, f) = 0
                Load2aRHSSpanNegMomRHS(g, f) = 0
                Load2aSpanPosMom(g, f) = 0
                ShearLHS2a(g, f) = 0
                ShearRHS2a(g, f) = 0
                ReactionLHS2a(g, f) = 0
                ReactionRHS2a(g, f) = 0
                PosMom2a(g, f) = 0
                PosMom2aNegMomLHS(g, f) = 0
                PosMom2aShearLHS(g, f) = 0


                NegMomLHS2b(g, f) = 0
                NegMomRHS2b(g, f) = 0
                Load2bLHSSpanNegMomLHS(g, f) = 0
                Load2bSpanNegMomLHS(g, f) = 0
                Load2bSpanNegMomRHS(g, f) = 0
                Load2bRHSSpanNegMomRHS(g, f) = 0
                Load2bSpanPosMom(g, f) = 0
                ShearLHS2b(g, f) = 0
                ShearRHS2b(g, f) = 0
                ReactionLHS2b(g, f) = 0
                ReactionRHS2b(g, f) = 0
                PosMom2b(g, f) = 0
                PosMom2bNegMomLHS(g, f) = 0
                PosMom2bShearLHS(g, f) = 0


                ' The 3 kPa group is filled by the moving strip search under AS. The LoadPosition
                ' arrays store the strip start w that produced each extreme, and zero is also the
                ' first position tried.
                LoadPosition3kPaPosMom(g, f) = 0
                LoadPosition3kPaNegMomLHS(g, f) = 0
                LoadPosition3kPaNegMomRHS(g, f) = 0
                NegMom3kPaLHS(g, f) = 0
                NegMom3kPaRHS(g, f) = 0
                Shear3kPaLHS(g, f) = 0
                Shear3kPaRHS(g, f) = 0
                PosMom3kPa(g, f) = 0
                NegMomLHS3kPaPosMom(g, f) = 0
                ShearLHS3kPaPosMom(g, f) = 0

                NegMomConcLHS(g, f) = 0
                NegMomConcRHS(g, f) = 0
                ConcLoadLHSSpanNegMomLHS(g, f) = 0
                ConcLoadSpanNegMomLHS(g, f) = 0
                ConcLoadRHSSpanNegMomRHS(g, f) = 0
                ConcLoadSpanNegMomRHS(g, f) = 0
                ShearLHSConcPosMom(g, f) = 0
                NegMomLHSConcPosMom(g, f) = 0
                ConcLoadPosMom(g, f) = 0
                ShearConcLHS(g, f) = 0 'Shear at LHS span end
                ShearConcRHS(g, f) = 0 'Shear at RHS span end
                ReacConcLHS(g, f) = 0 'Reaction at LHS span end
                ReacConcRHS(g, f) = 0 'Reaction at RHS span end


                NegMomQLHS(g, f) = 0
                NegMomQRHS(g, f) = 0
                LoadQLHSSpanNegMomLHS(g, f) = 0
                LoadQSpanNegMomLHS(g, f) = 0
                LoadQSpanNegMomRHS(g, f) = 0
                LoadQRHSSpanNegMomRHS(g, f) = 0
                ShearLHSQPosMom(g, f) = 0
                NegMomLHSQPosMom(g, f) = 0
                LoadQPosMom(g, f) = 0
                ShearQLHS(g, f) = 0
                ShearQRHS(g, f) = 0
                PosMomQ(g, f) = 0


                NegMomStackdMatLHS(g, f) = 0
                NegMomStackdMatRHS(g, f) = 0
                LoadStackdMatLHSSpanNegMomLHS(g, f) = 0
                LoadStackdMatSpanNegMomLHS(g, f) = 0
                LoadStackdMatSpanNegMomRHS(g, f) = 0
                LoadStackdMatRHSSpanNegMomRHS(g, f) = 0
                PosMomStackdMat(g, f) = 0
                ShearStackdMatLHS(g, f) = 0
                ShearStackdMatRHS(g, f) = 0
                ShearLHSStackdMatPosMom(g, f) = 0
                NegMomLHSStackdMatPosMom(g, f) = 0
                LoadStackdMatPosMom(g, f) = 0


                ' Deflection results and the stored integration constants start at zero. The
                ' ponding formula treats a zero or negative Deflection as adding no concrete
                ' depth.
                MaxDef(g, f) = 0
                Deflection(g, f) = 0
                NegMomDefLHS(g, f) = 0
                NegMomDefRHS(g, f) = 0
                ShearDefLHS(g, f) = 0
                ShearDefRHS(g, f) = 0

                wDef(g, f) = 0
                w1cDef(g, f) = 0
                w2cDef(g, f) = 0
                w3cDef(g, f) = 0
                C1Def(g, f) = 0
                C2Def(g, f) = 0
                C3Def(g, f) = 0
                C4Def(g, f) = 0
                C5Def(g, f) = 0
                C6Def(g, f) = 0

                ' Self weight results are cleared here and again for each block just before they
                ' are rebuilt by superposition.
                NegMomSelfWtLHS(g, f) = 0
                NegMomSelfWtRHS(g, f) = 0
                ShearSelfWtLHS(g, f) = 0
                ShearSelfWtRHS(g, f) = 0
                ReacSelfWtLHS(g, f) = 0
                ReacSelfWtRHS(g, f) = 0


                ' IAdd is cleared here and reset for each block, where it is tagged by rib
                ' attachment.
                IdeckDef(g, f) = 0
                IAdd(g, f) = 0
            Next
        Next

        If SpanInputCheck.BMT = 0.6 Then
            IdeckSingle = 164000
            IdeckCont = 130000
            IdeckSingleMin = 164000
            IdeckContMin = 130000
            If SpanInputCheck.DesignStandard = "BS" Then IdeckCont = 130000
            SelfwtDeck = 0.07957872
            If SpanInputCheck.DesignStandard = "BS" Then SelfwtDeck = 0.07761672
        ElseIf SpanInputCheck.BMT = 0.75 Then
            IdeckSingle = 405000
            IdeckCont = 340000
            IdeckSingleMin = 128000
            IdeckContMin = 117000
            If SpanInputCheck.DesignStandard = "BS" Then IdeckCont = 338000
            SelfwtDeck = 0.0994734
            If SpanInputCheck.DesignStandard = "BS" Then SelfwtDeck = 0.0970209
        ElseIf SpanInputCheck.BMT = 0.9 Then
            IdeckSingle = 498000
            IdeckCont = 408000
            IdeckSingleMin = 188000
            IdeckContMin = 140000
            SelfwtDeck = 0.1181124
            If SpanInputCheck.DesignStandard = "BS" Then SelfwtDeck = 0.115758
        Else
            IdeckSingle = 569000
            IdeckCont = 486000
            IdeckSingleMin = 228000
            IdeckContMin = 156000
            SelfwtDeck = 0.1305711
            If SpanInputCheck.DesignStandard = "BS" Then SelfwtDeck = 0.1282167
        End If
        NoHPPlusEnds = 0
        If SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 0 Then
            IdeckSingle = IdeckSingle + 120000
            IdeckCont = IdeckCont + 120000
            SelfwtDeck = SelfwtDeck + 0.03561575
            NoHPPlusEnds = 1
        End If
        If SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 Then
            IdeckPlusSingle = IdeckSingle + 120000 'Deck I value for single beam
            IdeckPlusCont = IdeckCont + 120000 'Deck I value for continuous beam
            SelfwtDeckPlus = 0.03561575
        End If


        ' Everything from here to DesignActions runs once per block. XCount is the block index
        ' used by every result array and is declared outside this method, so its value remains
        ' after the method returns.
        For XCount = 1 To SpanInputCheck.NoofBlocks
            ' A, B and C are shared scratch values. They are the strip offsets in the AS moving
            ' load and the cubic coefficients in the deflection loop. They are cleared at the
            ' start of each block and again after the strip search.
            A = 0
            B = 0
            C = 0

            ' Clears the unit-load tables for this block. NegativeMomentLHS(f, g) and the other
            ' tables indexed by f and g hold the value at span g when only span f carries a unit
            ' UDL. The same tables serve every block, so the rows and columns this block reads are
            ' reset first.
            For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                For f = 1 To SpanInputCheck.SpansInBlock(XCount)
                    BalancedMomentLHS(g, f) = 0
                    BalancedMomentRHS(g, f) = 0
                    NegativeMomentLHS(g, f) = 0
                    NegativeMomentRHS(g, f) = 0
                    ShearForceLHS(g, f) = 0
                    ShearForceRHS(g, f) = 0
                    ReactionLHS(g, f) = 0
                    ReactionRHS(g, f) = 0
                    SaveNegMom1kPa(XCount, g, f) = 0
                    ' SaveNegMom1kPa has one column per support, one more than there are spans.
                    ' This clears the extra column when the block has ten spans.
                    If f = 10 Then SaveNegMom1kPa(XCount, g, f + 1) = 0
                    SaveShearLHS1kPa(XCount, g, f) = 0
                    SaveShearRHS1kPa(XCount, g, f) = 0
                Next
                ' Per-span working values for the distribution and strip steps. FEMLHS and FEMRHS
                ' are also read after CalcSelfWtPlus, so their contents change meaning between
                ' stages.
                SlopeLHSLoad(g) = 0
                SlopeRHSLoad(g) = 0
                SlopeLHSMomLHS(g) = 0
                SlopeLHSMomRHS(g) = 0
                SlopeRHSMomLHS(g) = 0
                SlopeRHSMomRHS(g) = 0
                I1C(g) = 0
                I2C(g) = 0
                I3C(g) = 0
                FEMLHS(g) = 0
                FEMRHS(g) = 0
                NegativeMoment3kPaLHS(g) = 0
                NegativeMoment3kPaRHS(g) = 0
            Next
            SlopeLHS = 0
            SlopeRHS = 0

            ' Scalars shared with the varying-I and deflection routines are zeroed so that each
            ' block starts from the same state.
            WC = 0
            LC = 0
            P1C = 0
            P2C = 0
            R1C = 0
            M1C = 0
            M2C = 0
            '******************** Stackducts ************************
            D = 0
            pconst = 0
            q = 0
            r = 0
            Theta = 0
            Delta = 0
            y1pre = 0
            y2pre = 0
            y3pre = 0
            y1 = 0
            y2 = 0
            y3 = 0
            w = 0
            L = 0
            C1 = 0
            C2 = 0
            wprevious = 0
            Lprevious = 0
            C1previous = 0
            wnext = 0
            Lnext = 0
            C1next = 0
            Deflection1 = 0
            Deflection2 = 0
            Deflection3 = 0
            Deflection4 = 0
            AC = 0
            BC = 0
            CC = 0
            DC = 0
            Ec = 0
            fc = 0
            CC1 = 0
            CC2 = 0
            CC3 = 0
            CC4 = 0
            CC5 = 0
            CC6 = 0


            ' Decides whether the whole block is flagged (1) or only partly (0). Without ribs, or
            ' with ribs and no end treatment, the whole block is flagged. With ribs and HPPlusEnds
            ' set, blocks of up to two spans are flagged. Longer blocks lose the flag if any
            ' interior span has neither of its supports marked in BlockSupIntEndCont. Span 2 is
            ' skipped when span 1 is a cantilever, and span n - 1 when span n is one. Example:
            ' four pinned-end spans with no supports marked fail at span 2, so the flag becomes 0.
            HPPlusAllSpans(XCount) = 0
            If SpanInputCheck.RibAttach = 0 Then
                HPPlusAllSpans(XCount) = 1
            ElseIf SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 0 Then
                HPPlusAllSpans(XCount) = 1
            ElseIf SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 Then
                HPPlusAllSpans(XCount) = 1 'Assume all spans 'HP Plus' to start with 
                If SpanInputCheck.SpansInBlock(XCount) <= 2 Then
                    HPPlusAllSpans(XCount) = 1 'All spans 'HP Plus'
                Else
                    For g = 2 To SpanInputCheck.SpansInBlock(XCount) - 1
                        If g = 2 And SpanInputCheck.BlockSupportWidth(XCount, 1) = 0 Then GoTo NextG123
                        If g = SpanInputCheck.SpansInBlock(XCount) - 1 And SpanInputCheck.BlockSupportWidth(XCount, SpanInputCheck.SpansInBlock(XCount) + 1) = 0 Then GoTo NextG123
                        If SpanInputCheck.BlockSupIntEndCont(XCount, g) = 0 And SpanInputCheck.BlockSupIntEndCont(XCount, g + 1) = 0 Then
                            'Not wholly 'HP Plus'
                            HPPlusAllSpans(XCount) = 0
                        End If
NextG123:
                    Next g
                End If
            End If

            ' Resets IAdd to an empty string for every span, so spans that are not tagged below
            ' carry no tag from an earlier block.
            For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                IAdd(XCount, g) = ""
            Next


            If SpanInputCheck.RibAttach = 0 Or (SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 0) Or (SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                If SpanInputCheck.SpansInBlock(XCount) = 1 Then
                    Ideck = IdeckSingle
                Else
                    Ideck = IdeckCont
                End If
            End If

            If SpanInputCheck.RibAttach = 0 Or (SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 0) Or (SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    If SpanInputCheck.RibAttach = 1 Then IAdd(XCount, g) = "123"
                    If SpanInputCheck.RibAttach = 0 Then IAdd(XCount, g) = "0"
                    IdeckDef(XCount, g) = Ideck
                    If SpanInputCheck.HPPlusExtra = 1 And SpanInputCheck.IntEndContinuity = 1 And (SpanInputCheck.BlockSupIntEndCont(XCount, g) = 1 Or SpanInputCheck.BlockSupIntEndCont(XCount, g + 1) = 1) Then
                        If SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 0 Then
                            'a) Additional 70% of I value for the extra 120000mm4
                            IdeckDef(XCount, g) = (Ideck - 120000) * 0.7 + 120000
                        Else
                            'a) Additional 70% of I value
                            IdeckDef(XCount, g) = Ideck * 0.7
                        End If
                    End If
                    ' Caps IdeckDef at Ideck so the adjustments above can only lower it. The rib
                    ' extra for a flagged block is added after the cap, so those spans end up
                    ' above Ideck.
                    If IdeckDef(XCount, g) > Ideck Then IdeckDef(XCount, g) = Ideck
                    ' Example: BMT 0.75 continuous outside BS in a flagged block gives 340000 +
                    ' 120000 = 460000, or 238000 + 120000 = 358000 for a span next to a marked
                    ' support when the 70 percent cut applies.
                    If SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1 Then IdeckDef(XCount, g) = IdeckDef(XCount, g) + 120000
                Next

                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    ' OriginalSpanNo maps a block span to its number in the whole run of spans;
                    ' SlabDepth, ConcDens, ReoAllow, StackdMat and ConcreteWeight are looked up
                    ' through it. It is rebuilt only on a fresh analysis (ReAnalyse = 0). Example:
                    ' blocks of 3 and 2 spans give block 2 span 1 the number 3 + 1 = 4.
                    If ReAnalyse = 0 Then
                        SpanInputCheck.OriginalSpanNo(XCount, g) = 0
                        For h = 1 To XCount - 1
                            SpanInputCheck.OriginalSpanNo(XCount, g) = SpanInputCheck.OriginalSpanNo(XCount, g) + SpanInputCheck.SpansInBlock(h)
                        Next
                        SpanInputCheck.OriginalSpanNo(XCount, g) = SpanInputCheck.OriginalSpanNo(XCount, g) + g
                    End If
                Next


                'Calculate stiffness factor at each support
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    j(g) = IdeckDef(XCount, g) / SpanInputCheck.BlockSpan(XCount, g) 'Typical I/L
                    If g = 1 Then
                        If SpanInputCheck.BlockSupportWidth(XCount, g) = 0 Then 'Cantilever
                            j(g) = 0
                        Else
                            j(g) = 0.75 * j(g)
                        End If
                    ElseIf g = SpanInputCheck.SpansInBlock(XCount) And SpanInputCheck.SpansInBlock(XCount) > 1 Then
                        If SpanInputCheck.BlockSupportWidth(XCount, g + 1) = 0 Then 'Cantilever
                            j(g) = 0
                        Else
                            j(g) = 0.75 * j(g)
                        End If
                    End If
                Next


                'Calculate distrbution factor for moments at each support
                K(1) = 0
                ' K(g) is span g's share of the unbalanced moment at its left support, and M(g)
                ' its share at its right support. The first span has no left neighbour and the
                ' last has no right neighbour, so K(1) and the last M stay zero.
                M(SpanInputCheck.SpansInBlock(XCount)) = 0
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    If g > 1 Then
                        ' Example: three equal spans with pinned outer supports give j = 0.75k, k,
                        ' 0.75k. At the support between spans 1 and 2, M(1) = 0.75 / 1.75 = 0.4286
                        ' and K(2) = 1 / 1.75 = 0.5714. The two shares at one support add to 1
                        ' whenever their stiffnesses are not both zero.
                        K(g) = j(g) / (j(g - 1) + j(g))
                    End If
                    If g < SpanInputCheck.SpansInBlock(XCount) Then
                        M(g) = j(g) / (j(g) + j(g + 1))
                    End If
                Next

                ' Builds the unit-load tables. For each span f in turn, span f alone carries a
                ' unit UDL and all other spans are empty. Results for any load pattern are later
                ' found by scaling row f by the load on span f and summing over f. Self weight,
                ' concrete, Q and stacked material are all combined this way.
                For f = 1 To SpanInputCheck.SpansInBlock(XCount) 'Span of interest
                    For g = 1 To SpanInputCheck.SpansInBlock(XCount) 'Span number
                        If g = f Then SpanLoad(g) = 1 Else SpanLoad(g) = 0
                        If g = 1 Then FEMLHS(g) = 0
                        If g = SpanInputCheck.SpansInBlock(XCount) Then FEMRHS(g) = 0

                        'Calculate FEM on the spans
                        'Calculate left FEM
                        If g = 1 Then
                            ' Fixed-end moments depend on the support at each end of the block. A
                            ' cantilever first span gets the full cantilever moment wL^2/2 at its
                            ' inner support. A pinned first span in a continuous block gets the
                            ' propped value wL^2/8, and a single simply supported span gets none.
                            ' Dividing by 1e6 converts the squared span from mm^2 to m^2. Example:
                            ' unit load on span 2400 gives 2400^2 / 8 / 1e6 = 0.72.
                            If SpanInputCheck.BlockSupportWidth(XCount, g) = 0 Then
                                FEMRHS(g) = SpanLoad(g) * SpanInputCheck.BlockSpan(XCount, g) ^ 2 / 2 / 1000000.0#
                            Else
                                If SpanInputCheck.SpansInBlock(XCount) = 1 Then
                                    FEMRHS(g) = 0
                                Else
                                    FEMRHS(g) = SpanLoad(g) * SpanInputCheck.BlockSpan(XCount, g) ^ 2 / 8 / 1000000.0#
                                End If
                            End If
                        ElseIf g < SpanInputCheck.SpansInBlock(XCount) Then
                            ' Interior spans get the fixed-fixed moments wL^2/12. The left end is
                            ' stored negative and the right end positive, and every
                            ' NegativeMomentLHS and NegativeMomentRHS value follows this
                            ' end-moment sign convention. Hogging is therefore negative at a
                            ' span's left end and positive at its right end. Example: span 3000
                            ' gives -0.75 and +0.75.
                            FEMLHS(g) = -SpanLoad(g) * SpanInputCheck.BlockSpan(XCount, g) ^ 2 / 12 / 1000000.0#
                            FEMRHS(g) = SpanLoad(g) * SpanInputCheck.BlockSpan(XCount, g) ^ 2 / 12 / 1000000.0#
                        Else
                            'Calculate right FEM
                            If SpanInputCheck.BlockSupportWidth(XCount, g + 1) = 0 Then
                                ' Mirror of the first-span cases for the last span. A cantilever's
                                ' support is on the left, so the cantilever moment is stored
                                ' negative.
                                FEMLHS(g) = -SpanLoad(g) * SpanInputCheck.BlockSpan(XCount, g) ^ 2 / 2 / 1000000.0#
                            Else
                                If SpanInputCheck.SpansInBlock(XCount) = 1 Then
                                    FEMLHS(g) = 0
                                Else
                                    FEMLHS(g) = -SpanLoad(g) * SpanInputCheck.BlockSpan(XCount, g) ^ 2 / 8 / 1000000.0#
                                End If
                            End If
                        End If
                        ' The running totals start from the fixed-end moments; the distribution
                        ' passes add balancing and carry-over moments to them.
                        NegativeMomentLHS(f, g) = FEMLHS(g)
                        NegativeMomentRHS(f, g) = FEMRHS(g)
                    Next g


                    'Calculate total neg mom on exterior support but zero on interior supports (ITERATION)
                    For h = 1 To 10
                        ' Moment distribution with a fixed ten passes and no convergence test. The
                        ' first pass balances the fixed-end moments at each interior support: the
                        ' unbalanced sum FEMRHS(g - 1) + FEMLHS(g) is reversed and shared by K and
                        ' M. Example: two equal interior spans with only the left one loaded, span
                        ' 3000: the unbalanced moment is 0.75, and with K = M = 0.5 each side
                        ' receives -0.375, leaving 0.375 and -0.375, which balance.
                        If h = 1 Then 'First iteration
                            For g = 1 To SpanInputCheck.SpansInBlock(XCount) 'Span number
                                BalancedMomentLHS(g, h) = 0
                                BalancedMomentRHS(g, h) = 0
                                Bal1LHS(g, h) = 0
                                Bal1LHS(g, h) = 0
                                'Calculate LHS BMT at each support 
                                If g > 1 Then
                                    BalancedMomentLHS(g, h) = ((-FEMRHS(g - 1) - FEMLHS(g)) * K(g))
                                End If
                                'Calculate RHS BMT at each support 
                                If g < SpanInputCheck.SpansInBlock(XCount) Then
                                    BalancedMomentRHS(g, h) = ((-FEMRHS(g) - FEMLHS(g + 1)) * M(g))
                                End If
                                'Add BMT to FEM
                                NegativeMomentLHS(f, g) = NegativeMomentLHS(f, g) + Bal1LHS(g, h) + BalancedMomentLHS(g, h)
                                ' Column 1 of Bal1LHS and Bal2LHS is only ever cleared, so only
                                ' the balancing moments are added on this first pass.
                                NegativeMomentRHS(f, g) = NegativeMomentRHS(f, g) + Bal2LHS(g, h) + BalancedMomentRHS(g, h)
                            Next
                        Else
                            ' Later passes first compute the carry-overs for every span from the
                            ' previous pass, before any support is balanced, so each pass works
                            ' from one consistent set. Half of the balancing moment at one end of
                            ' a span passes to its other end. End spans carry nothing over, which
                            ' matches their reduced or zero stiffness.
                            For g = 1 To SpanInputCheck.SpansInBlock(XCount) 'Span number
                                BalancedMomentLHS(g, h) = 0
                                BalancedMomentRHS(g, h) = 0
                                Bal1LHS(g, h) = 0
                                Bal1LHS(g, h) = 0
                                'Work out carry over factor
                                If g = 1 Or g = SpanInputCheck.SpansInBlock(XCount) Then
                                    Bal1LHS(g, h) = 0
                                    Bal2LHS(g, h) = 0
                                Else
                                    Bal1LHS(g, h) = 0.5 * BalancedMomentRHS(g, h - 1)
                                    Bal2LHS(g, h) = 0.5 * BalancedMomentLHS(g, h - 1)
                                End If
                            Next
                            ' Each support is balanced against the two carry-overs that arrived at
                            ' it: Bal2LHS(g - 1) at the right end of the span before and
                            ' Bal1LHS(g) at the left end of the span after. Example: at a support
                            ' between two interior spans with shares 0.5 each, a carry-over of 0.1
                            ' arriving on one side adds -0.05 to both ends.
                            For g = 1 To SpanInputCheck.SpansInBlock(XCount) 'Span number
                                'Calculate LHS BMT at each support 
                                If g = SpanInputCheck.SpansInBlock(XCount) And SpanInputCheck.SpansInBlock(XCount) > 1 Then
                                    BalancedMomentLHS(g, h) = ((-Bal2LHS(g - 1, h) - Bal1LHS(g, h)) * K(g))
                                End If
                                'Calculate RHS BMT at each support 
                                If g = 1 Then
                                    BalancedMomentRHS(g, h) = ((-Bal2LHS(g, h) - Bal1LHS(g + 1, h)) * M(g))
                                End If
                                If g > 1 And g < SpanInputCheck.SpansInBlock(XCount) Then
                                    BalancedMomentLHS(g, h) = ((-Bal2LHS(g - 1, h) - Bal1LHS(g, h)) * K(g))
                                    BalancedMomentRHS(g, h) = ((-Bal2LHS(g, h) - Bal1LHS(g + 1, h)) * M(g))
                                End If
                                'Add BMT to FEM
                                NegativeMomentLHS(f, g) = NegativeMomentLHS(f, g) + Bal1LHS(g, h) + BalancedMomentLHS(g, h)
                                NegativeMomentRHS(f, g) = NegativeMomentRHS(f, g) + Bal2LHS(g, h) + BalancedMomentRHS(g, h)
                            Next
                        End If
                    Next

                    'Calculate shear force on each side of each span 
                    For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                        ' End shears come from statics of one span. The end moments give (-ML -
                        ' MR) / L, and the load adds half its total. The right shear is the total
                        ' load minus the left shear, so both are positive when they push up on the
                        ' span. Multiplying by 1000 after dividing by the span in mm gives a
                        ' per-metre value. Example: unit load on span 3000 with end moments -0.75
                        ' and 0.75 gives 1.5 at each end.
                        If g = f Then SpanLoad(g) = 1 Else SpanLoad(g) = 0
                        'Calculate shear, F = -(M1 - M2)/L + UDL*L/2
                        'Calculate LHS shear
                        ShearForceLHS(f, g) = (-NegativeMomentLHS(f, g) - NegativeMomentRHS(f, g)) / SpanInputCheck.BlockSpan(XCount, g) * 1000 + SpanLoad(g) * SpanInputCheck.BlockSpan(XCount, g) / 2 / 1000
                        ' Calculate RHS shear
                        ShearForceRHS(f, g) = SpanLoad(g) * SpanInputCheck.BlockSpan(XCount, g) / 1000 - ShearForceLHS(f, g)
                    Next

                Next f
            Else
                ' Varying-I analysis for the unit-load tables of a block whose HPPlusAllSpans is
                ' 0. The saving and reaction steps below read the same NegativeMoment and
                ' ShearForce tables after this call as after the uniform-I path.
                CalcVaryingIValue() '1.0 kPa
            End If

            ' Under BS, CalcVaryingIValueBS is called five times in a row for every block. The
            ' calls come after the unit-load tables exist and before they are saved, so whatever
            ' these calls change in shared state is in place for the steps below.
            If SpanInputCheck.DesignStandard = "BS" Then 'Calculate envelope
                For i = 1 To 5
                    CalcVaryingIValueBS()
                Next
            End If

            'Save results under this load/Store results for load (largest shear of all loads) ***************************
            For f = 1 To SpanInputCheck.SpansInBlock(XCount)
                ' Saves the unit-load tables per block so that later blocks do not overwrite them.
                ' Column g holds the value at the left end of span g. The extra column n + 1 holds
                ' the last support, taken from the right end of span n with its sign flipped, so
                ' all saved support moments use the left-end sign convention.
                For g = 1 To SpanInputCheck.SpansInBlock(XCount) + 1
                    If g <= SpanInputCheck.SpansInBlock(XCount) Then 'Don't include neg mom at last support
                        SaveNegMom1kPa(XCount, f, g) = NegativeMomentLHS(f, g)
                        SaveShearLHS1kPa(XCount, f, g) = ShearForceLHS(f, g)
                        SaveShearRHS1kPa(XCount, f, g) = ShearForceRHS(f, g)
                    End If
                    If g = SpanInputCheck.SpansInBlock(XCount) + 1 Then SaveNegMom1kPa(XCount, f, g) = -NegativeMomentRHS(f, g - 1)
                Next

            Next


            'Calculate reactions, make adjustments to shear force
            For f = 1 To SpanInputCheck.SpansInBlock(XCount)
                ' A support reaction is the sum of the shears of the two spans that meet there; an
                ' end support takes only its own span's shear. ReactionRHS of span g and
                ' ReactionLHS of span g + 1 therefore hold the same support, seen from either
                ' side. Example: right shear 1.5 on span 1 and left shear 1.8 on span 2 give 3.3
                ' at their shared support.
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    'LHS Reaction
                    ReactionLHS(f, g) = ShearForceLHS(f, g)
                    If g > 1 Then ReactionLHS(f, g) = ShearForceLHS(f, g) + ShearForceRHS(f, g - 1)
                    'RHS Reaction
                    ReactionRHS(f, g) = ShearForceRHS(f, g)
                    If g < SpanInputCheck.SpansInBlock(XCount) Then ReactionRHS(f, g) = ShearForceRHS(f, g) + ShearForceLHS(f, g + 1)
                Next
            Next


            ' Under AS, a patch load 1600 long at 3 kPa is moved along the block to find the worst
            ' end moments, shears, reactions and positive moment of every span. Each envelope
            ' keeps its extreme value together with the shear, reaction and strip position that
            ' produced it.
            If SpanInputCheck.DesignStandard = "AS" Then 'Calculate envelope

                LengthOfBlock = 0
                For f = 1 To SpanInputCheck.SpansInBlock(XCount)
                    LengthOfBlock += SpanInputCheck.BlockSpan(XCount, f)
                Next

                ' The loop variable w is the strip's start position, in steps of 5 along the
                ' block. Once the strip would run past the block end, it is held against the end.
                ' The loop then leaves through NextLengthOfBlock after that end position, so the
                ' held position is analysed once. A block shorter than 1600 is covered entirely at
                ' the first position. Example: a block 4000 long is tried at starts 0, 5, ...
                ' 2400, and LoadEnd = 4000 ends the search.
                For w = 0 To LengthOfBlock Step 5 'Load increment (must be larger than min value, 1.0 for adequate coverage)
                    LoadStart = w
                    If LoadStart > LengthOfBlock - 1600 Then LoadStart = LengthOfBlock - 1600
                    LoadEnd = LoadStart + 1600
                    If LengthOfBlock < 1600 Then
                        LoadStart = 0
                        LoadEnd = LengthOfBlock
                    End If

                    If SpanInputCheck.RibAttach = 0 Or (SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 0) Or (SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                        For g = 1 To SpanInputCheck.SpansInBlock(XCount) 'Span number
                            ' Load1 is the distance from the block start to the left support of
                            ' span g, summed from the spans before it.
                            Load1 = 0
                            For h = 1 To g - 1 'Span number
                                Load1 = Load1 + SpanInputCheck.BlockSpan(XCount, h)
                            Next


                            ' Splits span g into A (unloaded length before the strip), B (loaded
                            ' length) and C (unloaded length after it). A strip that starts before
                            ' the span is trimmed on the left, and one that runs past the span is
                            ' trimmed on the right. A strip that misses the span gives all zeros.
                            ' Example: span 3000 starting at 3000 with LoadStart 2000 gives A =
                            ' -1000, then B = 600, A = 0, C = 2400. A span starting at 0 gives C =
                            ' -600, then B = 1000, C = 0.
                            If LoadStart >= Load1 + SpanInputCheck.BlockSpan(XCount, g) Or LoadEnd <= Load1 Then
                                A = 0 : B = 0 : C = 0
                            Else
                                A = LoadStart - Load1 : B = 1600 : C = SpanInputCheck.BlockSpan(XCount, g) - A - B
                                If A < 0 Then B = B + A : A = 0 : C = SpanInputCheck.BlockSpan(XCount, g) - B
                                If C < 0 Then B = B + C : C = 0
                            End If

                            If g = 1 Then FEMLHS(g) = 0
                            If g = SpanInputCheck.SpansInBlock(XCount) Then FEMRHS(g) = 0

                            'Calculate FEM on the spans
                            'Calculate left FEM
                            If g = 1 Then
                                ' The strip carries 3 * B in total (3 kPa times the loaded
                                ' length), so a cantilever first span takes its moment about the
                                ' inner support at lever arm C + B/2. Example: B = 1000 and C =
                                ' 500 give 3 * 1000 * 1000 / 1e6 = 3.
                                If SpanInputCheck.BlockSupportWidth(XCount, g) = 0 Then
                                    FEMRHS(g) = 3 * B * (B / 2 + C) / 1000000.0#
                                Else
                                    If SpanInputCheck.SpansInBlock(XCount) = 1 Then
                                        FEMRHS(g) = 0
                                    Else
                                        ' Propped-cantilever end moment for a part-span load
                                        ' running from A to D, measured from the pinned end. B
                                        ' appears above and below the fraction and cancels; the B
                                        ' > 0 guard avoids 0/0 when the strip misses the span.
                                        D = A + B
                                        If B > 0 Then
                                            FEMRHS(g) = 3 * B / (8 * SpanInputCheck.BlockSpan(XCount, g) ^ 2 * B) * (D ^ 2 - A ^ 2) * (2 * SpanInputCheck.BlockSpan(XCount, g) ^ 2 - A ^ 2 - D ^ 2) / 1000000.0#
                                        Else
                                            FEMRHS(g) = 0
                                        End If
                                    End If
                                End If
                            ElseIf g < SpanInputCheck.SpansInBlock(XCount) Then
                                ' Fixed-fixed end moments for a load over part of an interior
                                ' span. q = B + C is the distance from the strip start to the
                                ' right support, and D = A + B is the distance from the left
                                ' support to the strip end. Check: a strip covering the whole span
                                ' (A = C = 0, B = L) gives q = D = L, and both formulas reduce to
                                ' 3L^2/12 in size, the full-span value.
                                D = A + B
                                q = B + C
                                L = SpanInputCheck.BlockSpan(XCount, g)
                                If B > 0 Then
                                    FEMLHS(g) = -3 * B / (12 * L ^ 2 * B) * (q ^ 3 * (4 * L - 3 * q) - C ^ 3 * (4 * L - 3 * C)) / 1000000.0#
                                    FEMRHS(g) = 3 * B / (12 * L ^ 2 * B) * (D ^ 3 * (4 * L - 3 * D) - A ^ 3 * (4 * L - 3 * A)) / 1000000.0#
                                Else
                                    FEMLHS(g) = 0 'Span i length of Bearing 
                                    FEMRHS(g) = 0
                                End If
                            Else
                                'Calculate right FEM
                                If SpanInputCheck.BlockSupportWidth(XCount, g + 1) = 0 Then
                                    ' A cantilever last span has its support on the left, so the
                                    ' lever arm is A + B/2 and the moment is stored negative,
                                    ' matching the left-end sign convention.
                                    FEMLHS(g) = -3 * B * (B / 2 + A) / 1000000.0#
                                Else
                                    If SpanInputCheck.SpansInBlock(XCount) = 1 Then
                                        FEMLHS(g) = 0
                                    Else
                                        ' Mirror of the first-span propped case, with distances
                                        ' measured from the pinned right support: C takes the
                                        ' place of A, and D = B + C.
                                        D = B + C
                                        If B > 0 Then
                                            FEMLHS(g) = -3 * B / (8 * SpanInputCheck.BlockSpan(XCount, g) ^ 2 * B) * (D ^ 2 - C ^ 2) * (2 * SpanInputCheck.BlockSpan(XCount, g) ^ 2 - C ^ 2 - D ^ 2) / 1000000.0#
                                        Else
                                            FEMLHS(g) = 0 'Span i length of Bearing
                                        End If
                                    End If
                                End If
                            End If
                            ' Only one load pattern, the current strip position, is analysed at a
                            ' time, so these one-dimensional arrays hold its end moments. They
                            ' start from the fixed-end moments.
                            NegativeMoment3kPaLHS(g) = FEMLHS(g)
                            NegativeMoment3kPaRHS(g) = FEMRHS(g)
                        Next

                        'Calculate total neg mom on exterior support but zero on interior supports (ITERATION)
                        For h = 1 To 10
                            ' The same fixed ten-pass moment distribution as for the unit loads,
                            ' with the same K, M and carry-over rules, applied to the strip's
                            ' fixed-end moments.
                            If h = 1 Then 'First iteration
                                For g = 1 To SpanInputCheck.SpansInBlock(XCount) 'Span number
                                    BalancedMomentLHS(g, h) = 0
                                    BalancedMomentRHS(g, h) = 0
                                    Bal1LHS(g, h) = 0
                                    Bal1LHS(g, h) = 0
                                    'Calculate LHS BMT at each support 
                                    If g > 1 Then
                                        BalancedMomentLHS(g, h) = ((-FEMRHS(g - 1) - FEMLHS(g)) * K(g))
                                    End If
                                    'Calculate RHS BMT at each support 
                                    If g < SpanInputCheck.SpansInBlock(XCount) Then
                                        BalancedMomentRHS(g, h) = ((-FEMRHS(g) - FEMLHS(g + 1)) * M(g))
                                    End If
                                    'Add BMT to FEM
                                    NegativeMoment3kPaLHS(g) = NegativeMoment3kPaLHS(g) + Bal1LHS(g, h) + BalancedMomentLHS(g, h)
                                    NegativeMoment3kPaRHS(g) = NegativeMoment3kPaRHS(g) + Bal2LHS(g, h) + BalancedMomentRHS(g, h)
                                Next
                            Else
                                For g = 1 To SpanInputCheck.SpansInBlock(XCount) 'Span number
                                    BalancedMomentLHS(g, h) = 0
                                    BalancedMomentRHS(g, h) = 0
                                    Bal1LHS(g, h) = 0
                                    Bal1LHS(g, h) = 0
                                    'Work out carry over factor
                                    If g = 1 Or g = SpanInputCheck.SpansInBlock(XCount) Then
                                        Bal1LHS(g, h) = 0
                                        Bal2LHS(g, h) = 0
                                    Else
                                        Bal1LHS(g, h) = 0.5 * BalancedMomentRHS(g, h - 1)
                                        Bal2LHS(g, h) = 0.5 * BalancedMomentLHS(g, h - 1)
                                    End If
                                Next
                                For g = 1 To SpanInputCheck.SpansInBlock(XCount) 'Span number
                                    'Calculate LHS BMT at each support 
                                    If g = SpanInputCheck.SpansInBlock(XCount) And SpanInputCheck.SpansInBlock(XCount) > 1 Then
                                        BalancedMomentLHS(g, h) = ((-Bal2LHS(g - 1, h) - Bal1LHS(g, h)) * K(g))
                                    End If
                                    'Calculate RHS BMT at each support 
                                    If g = 1 Then
                                        BalancedMomentRHS(g, h) = ((-Bal2LHS(g, h) - Bal1LHS(g + 1, h)) * M(g))
                                    End If
                                    If g > 1 And g < SpanInputCheck.SpansInBlock(XCount) Then
                                        BalancedMomentLHS(g, h) = ((-Bal2LHS(g - 1, h) - Bal1LHS(g, h)) * K(g))
                                        BalancedMomentRHS(g, h) = ((-Bal2LHS(g, h) - Bal1LHS(g + 1, h)) * M(g))
                                    End If
                                    'Add BMT to FEM
                                    NegativeMoment3kPaLHS(g) = NegativeMoment3kPaLHS(g) + Bal1LHS(g, h) + BalancedMomentLHS(g, h)
                                    NegativeMoment3kPaRHS(g) = NegativeMoment3kPaRHS(g) + Bal2LHS(g, h) + BalancedMomentRHS(g, h)
                                Next
                            End If
                        Next
                    Else
                        ' With varying I, the strip analysis for this position is done by
                        ' CalcVaryingIValue3kPa. The shear and envelope steps below then read
                        ' NegativeMoment3kPaLHS and NegativeMoment3kPaRHS as on the uniform path.
                        CalcVaryingIValue3kPa() '3.0 kPa
                    End If

                    'Calculate shear force on each side of each span 
                    For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                        ' A, B and C are recomputed for each span here, because after the
                        ' fixed-end moment step only the last span's values remain. The shear
                        ' formula needs each span's own split.
                        Load1 = 0
                        For h = 1 To g - 1 'Span number
                            Load1 = Load1 + SpanInputCheck.BlockSpan(XCount, h)
                        Next


                        If LoadStart >= Load1 + SpanInputCheck.BlockSpan(XCount, g) Or LoadEnd <= Load1 Then
                            A = 0 : B = 0 : C = 0
                        Else
                            A = LoadStart - Load1 : B = 1600 : C = SpanInputCheck.BlockSpan(XCount, g) - A - B
                            If A < 0 Then B = B + A : A = 0 : C = SpanInputCheck.BlockSpan(XCount, g) - B
                            If C < 0 Then B = B + C : C = 0
                        End If

                        'Calculate shear,  F = -(M1 - M2)/L +W(B/2+C)/L
                        'Calculate LHS shear
                        Px1(g) = (-NegativeMoment3kPaLHS(g) - NegativeMoment3kPaRHS(g)) / SpanInputCheck.BlockSpan(XCount, g) * 1000 + 3 * B * (B / 2 + C) / SpanInputCheck.BlockSpan(XCount, g) / 1000
                        ' Calculate RHS shear
                        Py1(g) = 3 * B / 1000 - Px1(g)
                        'Calculate reactions, make adjustments to shear force
                        If g = 1 Then Pv2(g) = Px1(g)
                        ' Pv2 is a span's left support reaction and Pv3 its right. The right
                        ' reaction of span g - 1 cannot be known until span g's left shear exists,
                        ' so Pv3(g - 1) is filled one span late. The last span's right support
                        ' takes only its own shear. Example: Py1(1) = 2.1 and Px1(2) = 1.4 give
                        ' Pv2(2) = Pv3(1) = 3.5.
                        If g = SpanInputCheck.SpansInBlock(XCount) Then Pv3(g) = Py1(g)
                        If g > 1 Then Pv2(g) = Px1(g) + Py1(g - 1) : Pv3(g - 1) = Pv2(g)
                        ' Because Pv3(g - 1) is completed only now, the envelope step for span g -
                        ' 1 earlier in this position stored its right reaction from the previous
                        ' position. If span g - 1's right-end extreme was set at this same
                        ' position, its reaction is replaced here with the finished value.
                        If g > 1 AndAlso LoadPosition3kPaNegMomRHS(XCount, g - 1) = w Then Reaction3kPaRHS(XCount, g - 1) = Pv3(g - 1)

                        ' Values within 1e-6 of zero are snapped to zero, so rounding noise does
                        ' not decide the comparisons and ties in the envelopes below.
                        If NegativeMoment3kPaLHS(g) < 0.000001 And NegativeMoment3kPaLHS(g) > -0.000001 Then NegativeMoment3kPaLHS(g) = 0
                        If NegativeMoment3kPaRHS(g) < 0.000001 And NegativeMoment3kPaRHS(g) > -0.000001 Then NegativeMoment3kPaRHS(g) = 0
                        If Px1(g) < 0.000001 And Px1(g) > -0.000001 Then Px1(g) = 0
                        If Py1(g) < 0.000001 And Py1(g) > -0.000001 Then Py1(g) = 0


                        'Store results
                        If w = 0 Then
                            ' The first strip position (w = 0) seeds every envelope for the span,
                            ' including its positive moment, so later positions are always
                            ' compared against a real result.
                            NegMom3kPaLHS(XCount, g) = NegativeMoment3kPaLHS(g)
                            NegMom3kPaRHS(XCount, g) = NegativeMoment3kPaRHS(g)
                            Shear3kPaLHS(XCount, g) = Px1(g)
                            Shear3kPaRHS(XCount, g) = Py1(g)
                            Reaction3kPaLHS(XCount, g) = Pv2(g)
                            Reaction3kPaRHS(XCount, g) = Pv3(g)
                            NegMomLHS3kPaPosMom(XCount, g) = NegMom3kPaLHS(XCount, g)
                            ShearLHS3kPaPosMom(XCount, g) = Shear3kPaLHS(XCount, g)
                            LoadPosition3kPaPosMom(XCount, g) = w
                            LoadPosition3kPaNegMomLHS(XCount, g) = w
                            LoadPosition3kPaNegMomRHS(XCount, g) = w

                            ' Positive moment under the strip. Shear falls at 3 per metre inside
                            ' the loaded length, so zero shear lies at x = A/1000 + V/3 metres. If
                            ' x falls inside the strip, the peak V x - V^2/6 + ML is a candidate.
                            ' The moments at both strip edges, at the far support and at the left
                            ' support are always candidates, and the largest is kept. Example: V =
                            ' 1.2, A = 500, B = 1600 give x = 0.9 m, inside 0.5 to 2.1, so the
                            ' peak is 1.08 - 0.24 = 0.84 plus ML.
                            If B > 0 Then
                                If ShearLHS3kPaPosMom(XCount, g) / 3 + A / 1000 < (A + B) / 1000 And ShearLHS3kPaPosMom(XCount, g) / 3 + A / 1000 > A / 1000 Then
                                    PosMom3kPa(XCount, g) = ShearLHS3kPaPosMom(XCount, g) * (ShearLHS3kPaPosMom(XCount, g) / 3 + A / 1000) - ShearLHS3kPaPosMom(XCount, g) ^ 2 / 2 / 3 + NegMomLHS3kPaPosMom(XCount, g)
                                    If NegMomLHS3kPaPosMom(XCount, g) > PosMom3kPa(XCount, g) Then PosMom3kPa(XCount, g) = NegMomLHS3kPaPosMom(XCount, g)
                                    If ShearLHS3kPaPosMom(XCount, g) * A / 1000 + NegMomLHS3kPaPosMom(XCount, g) > PosMom3kPa(XCount, g) Then PosMom3kPa(XCount, g) = ShearLHS3kPaPosMom(XCount, g) * A / 1000 + NegMomLHS3kPaPosMom(XCount, g)
                                    If ShearLHS3kPaPosMom(XCount, g) * (A + B) / 1000 - 3 * B * B / 2 / 1000000 + NegMomLHS3kPaPosMom(XCount, g) > PosMom3kPa(XCount, g) Then PosMom3kPa(XCount, g) = ShearLHS3kPaPosMom(XCount, g) * (A + B) / 1000 - 3 * B * B / 2 / 1000000 + NegMomLHS3kPaPosMom(XCount, g)
                                    If ShearLHS3kPaPosMom(XCount, g) * (A + B + C) / 1000 - 3 * B * (B / 2 + C) / 1000000 + NegMomLHS3kPaPosMom(XCount, g) > PosMom3kPa(XCount, g) Then PosMom3kPa(XCount, g) = ShearLHS3kPaPosMom(XCount, g) * (A + B + C) / 1000 - 3 * B * (B / 2 + C) / 1000000 + NegMomLHS3kPaPosMom(XCount, g)
                                Else
                                    PosMom3kPa(XCount, g) = NegMomLHS3kPaPosMom(XCount, g)
                                    If ShearLHS3kPaPosMom(XCount, g) * A / 1000 + NegMomLHS3kPaPosMom(XCount, g) > PosMom3kPa(XCount, g) Then PosMom3kPa(XCount, g) = ShearLHS3kPaPosMom(XCount, g) * A / 1000 + NegMomLHS3kPaPosMom(XCount, g)
                                    If ShearLHS3kPaPosMom(XCount, g) * (A + B) / 1000 - 3 * B * B / 2 / 1000000 + NegMomLHS3kPaPosMom(XCount, g) > PosMom3kPa(XCount, g) Then PosMom3kPa(XCount, g) = ShearLHS3kPaPosMom(XCount, g) * (A + B) / 1000 - 3 * B * B / 2 / 1000000 + NegMomLHS3kPaPosMom(XCount, g)
                                    If ShearLHS3kPaPosMom(XCount, g) * (A + B + C) / 1000 - 3 * B * (B / 2 + C) / 1000000 + NegMomLHS3kPaPosMom(XCount, g) > PosMom3kPa(XCount, g) Then PosMom3kPa(XCount, g) = ShearLHS3kPaPosMom(XCount, g) * (A + B + C) / 1000 - 3 * B * (B / 2 + C) / 1000000 + NegMomLHS3kPaPosMom(XCount, g)
                                End If
                            Else
                                ' With no load on the span the moment is linear, so the peak is
                                ' the larger of the left-end moment and the moment at the far
                                ' support.
                                PosMom3kPa(XCount, g) = NegMomLHS3kPaPosMom(XCount, g)
                                If ShearLHS3kPaPosMom(XCount, g) * SpanInputCheck.BlockSpan(XCount, g) / 1000 + NegMomLHS3kPaPosMom(XCount, g) > PosMom3kPa(XCount, g) Then PosMom3kPa(XCount, g) = ShearLHS3kPaPosMom(XCount, g) * SpanInputCheck.BlockSpan(XCount, g) / 1000 + NegMomLHS3kPaPosMom(XCount, g)
                            End If
                        End If

                        ' Left-end hogging is negative, so the envelope keeps the smallest value,
                        ' with its shear, reaction and strip position. Moments equal within 1e-7
                        ' are settled in favour of the larger shear magnitude, so the stored shear
                        ' is the worst one that goes with that moment.
                        If NegMom3kPaLHS(XCount, g) > NegativeMoment3kPaLHS(g) Then
                            NegMom3kPaLHS(XCount, g) = NegativeMoment3kPaLHS(g)
                            Shear3kPaLHS(XCount, g) = Px1(g)
                            Reaction3kPaLHS(XCount, g) = Pv2(g)
                            LoadPosition3kPaNegMomLHS(XCount, g) = w
                        ElseIf Math.Abs(NegMom3kPaLHS(XCount, g) - NegativeMoment3kPaLHS(g)) <= 0.0000001 Then
                            If Math.Abs(Shear3kPaLHS(XCount, g)) - Math.Abs(Px1(g)) < -0.000001 Then
                                Shear3kPaLHS(XCount, g) = Px1(g)
                                Reaction3kPaLHS(XCount, g) = Pv2(g)
                                LoadPosition3kPaNegMomLHS(XCount, g) = w
                            End If
                        End If

                        ' Right-end hogging is positive, so this envelope keeps the largest value,
                        ' with the same tie rule on shear.
                        If NegMom3kPaRHS(XCount, g) < NegativeMoment3kPaRHS(g) Then
                            NegMom3kPaRHS(XCount, g) = NegativeMoment3kPaRHS(g)
                            Shear3kPaRHS(XCount, g) = Py1(g)
                            Reaction3kPaRHS(XCount, g) = Pv3(g)
                            LoadPosition3kPaNegMomRHS(XCount, g) = w
                        ElseIf Math.Abs(NegMom3kPaRHS(XCount, g) - NegativeMoment3kPaRHS(g)) <= 0.0000001 Then
                            If Math.Abs(Shear3kPaRHS(XCount, g)) - Math.Abs(Py1(g)) < -0.000001 Then
                                Shear3kPaRHS(XCount, g) = Py1(g)
                                Reaction3kPaRHS(XCount, g) = Pv3(g)
                                LoadPosition3kPaNegMomRHS(XCount, g) = w
                            End If
                        End If

                        ' Computes this position's positive moment from the same candidates as the
                        ' seeding step, using the unrounded end moment and shear of this position.
                        If B > 0 Then
                            If Px1(g) / 3 + A / 1000 < (A + B) / 1000 And Px1(g) / 3 + A / 1000 > A / 1000 Then
                                PosMom = Px1(g) * (Px1(g) / 3 + A / 1000) - Px1(g) ^ 2 / 2 / 3 + NegativeMoment3kPaLHS(g)
                                If NegativeMoment3kPaLHS(g) > PosMom Then PosMom = NegativeMoment3kPaLHS(g)
                                If Px1(g) * A / 1000 + NegativeMoment3kPaLHS(g) > PosMom Then PosMom = Px1(g) * A / 1000 + NegativeMoment3kPaLHS(g)
                                If Px1(g) * (A + B) / 1000 - 3 * B * B / 2 / 1000000 + NegativeMoment3kPaLHS(g) > PosMom Then PosMom = Px1(g) * (A + B) / 1000 - 3 * B * B / 2 / 1000000 + NegativeMoment3kPaLHS(g)
                                If Px1(g) * (A + B + C) / 1000 - 3 * B * (B / 2 + C) / 1000000 + NegativeMoment3kPaLHS(g) > PosMom Then PosMom = Px1(g) * (A + B + C) / 1000 - 3 * B * (B / 2 + C) / 1000000 + NegativeMoment3kPaLHS(g)
                            Else
                                PosMom = NegativeMoment3kPaLHS(g)
                                If Px1(g) * A / 1000 + NegativeMoment3kPaLHS(g) > PosMom Then PosMom = Px1(g) * A / 1000 + NegativeMoment3kPaLHS(g)
                                If Px1(g) * (A + B) / 1000 - 3 * B * B / 2 / 1000000 + NegativeMoment3kPaLHS(g) > PosMom Then PosMom = Px1(g) * (A + B) / 1000 - 3 * B * B / 2 / 1000000 + NegativeMoment3kPaLHS(g)
                                If Px1(g) * (A + B + C) / 1000 - 3 * B * (B / 2 + C) / 1000000 + NegativeMoment3kPaLHS(g) > PosMom Then PosMom = Px1(g) * (A + B + C) / 1000 - 3 * B * (B / 2 + C) / 1000000 + NegativeMoment3kPaLHS(g)
                            End If
                        Else
                            PosMom = NegativeMoment3kPaLHS(g)
                            If Px1(g) * SpanInputCheck.BlockSpan(XCount, g) / 1000 + NegativeMoment3kPaLHS(g) > PosMom Then PosMom = Px1(g) * SpanInputCheck.BlockSpan(XCount, g) / 1000 + NegativeMoment3kPaLHS(g)
                        End If

                        ' A better positive moment is stored together with the left-end moment and
                        ' shear of the same position. The moment at any point of the span for that
                        ' position follows from those two values.
                        If PosMom > PosMom3kPa(XCount, g) Then
                            PosMom3kPa(XCount, g) = PosMom
                            NegMomLHS3kPaPosMom(XCount, g) = NegativeMoment3kPaLHS(g)
                            ShearLHS3kPaPosMom(XCount, g) = Px1(g)
                            LoadPosition3kPaPosMom(XCount, g) = w
                        End If

                    Next

                    ' Leaves once the strip has reached the far end of the block. Every further
                    ' step of w would give the same clamped position again.
                    If LoadEnd = LengthOfBlock Then GoTo NextLengthOfBlock

                Next


NextLengthOfBlock:
            End If

            ' Cleared before the self weight and deflection stages, which reuse these names for
            ' other quantities.
            A = 0
            B = 0
            C = 0


            ' SelfwtDeck is shared by all blocks. The rib extra is added when a flagged block is
            ' reached and taken off again for a block that is not, and NoHPPlusEnds records the
            ' current state. Example: blocks flagged 1, 0, 1 add the extra, remove it, then add it
            ' once more.
            If SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1 And NoHPPlusEnds = 0 Then
                SelfwtDeck = SelfwtDeck + SelfwtDeckPlus
                NoHPPlusEnds = 1
            End If
            If SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 And NoHPPlusEnds = 1 Then
                SelfwtDeck = SelfwtDeck - SelfwtDeckPlus
                NoHPPlusEnds = 0
            End If
            'Calculate self weight of deck
            For h = 1 To SpanInputCheck.SpansInBlock(XCount)
                ' Deck self weight acts on every span, so by superposition its effect at span h is
                ' the sum over loaded spans g of SelfwtDeck times the unit-load value. Example:
                ' unit left-end moments -0.1 and -0.05 at span h from two spans, with SelfwtDeck
                ' 0.08, give -0.012.
                NegMomSelfWtLHS(XCount, h) = 0
                NegMomSelfWtRHS(XCount, h) = 0
                ShearSelfWtLHS(XCount, h) = 0
                ShearSelfWtRHS(XCount, h) = 0
                ReacSelfWtLHS(XCount, h) = 0
                ReacSelfWtRHS(XCount, h) = 0
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    NegMomSelfWtLHS(XCount, h) = NegMomSelfWtLHS(XCount, h) + SelfwtDeck * NegativeMomentLHS(g, h)
                    NegMomSelfWtRHS(XCount, h) = NegMomSelfWtRHS(XCount, h) + SelfwtDeck * NegativeMomentRHS(g, h)
                    ShearSelfWtLHS(XCount, h) = ShearSelfWtLHS(XCount, h) + SelfwtDeck * ShearForceLHS(g, h)
                    ShearSelfWtRHS(XCount, h) = ShearSelfWtRHS(XCount, h) + SelfwtDeck * ShearForceRHS(g, h)
                Next
            Next

            'Additional self wt calcs in non-HP plus span
            If SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                ' For a block whose HPPlusAllSpans is 0, CalcSelfWtPlus is called, and the values
                ' it leaves in FEMLHS, FEMRHS, ShearLHS1 and ShearRHS1 are added to the self
                ' weight results span by span.
                Call CalcSelfWtPlus()
                For h = 1 To SpanInputCheck.SpansInBlock(XCount)
                    NegMomSelfWtLHS(XCount, h) = NegMomSelfWtLHS(XCount, h) + FEMLHS(h)
                    NegMomSelfWtRHS(XCount, h) = NegMomSelfWtRHS(XCount, h) + FEMRHS(h)
                    ShearSelfWtLHS(XCount, h) = ShearSelfWtLHS(XCount, h) + ShearLHS1(XCount, h)
                    ShearSelfWtRHS(XCount, h) = ShearSelfWtRHS(XCount, h) + ShearRHS1(XCount, h)
                Next
            End If

            ' Self weight reactions are built the same way as the unit-load reactions, by summing
            ' the two shears that meet at each support.
            For h = 1 To SpanInputCheck.SpansInBlock(XCount)
                ReacSelfWtLHS(XCount, h) = ShearSelfWtLHS(XCount, h)
                If h > 1 Then ReacSelfWtLHS(XCount, h) = ShearSelfWtLHS(XCount, h) + ShearSelfWtRHS(XCount, h - 1)
                ReacSelfWtRHS(XCount, h) = ShearSelfWtRHS(XCount, h)
                If h < SpanInputCheck.SpansInBlock(XCount) Then ReacSelfWtRHS(XCount, h) = ShearSelfWtRHS(XCount, h) + ShearSelfWtLHS(XCount, h + 1)
            Next


            'Calculate maximum deflection for each block and check against supports
            'Assume self wt is 'UDL'
            TryAgain = 1
            ' The steel modulus depends on the design standard and feeds every deflection below.
            ' TryAgain starts at 1 so the ponding loop runs at least once.
            If SpanInputCheck.DesignStandard = "AS" Then ESteel = 200000.0 Else ESteel = 210000

            ' Deflection is cleared so that the first pass computes the wet concrete weight
            ' without ponding.
            For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                Deflection(XCount, g) = 0
                MaxDef(XCount, g) = 0
            Next


            ' Fixed-point iteration on the wet concrete weight. Each pass takes the deflection
            ' from the previous pass, adds ponding depth, reanalyses and measures deflection
            ' again. The loop repeats while any span's weight changes by more than 0.0001.
            Do While TryAgain = 1
                TryAgain = 0
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    NegMomDefLHS(XCount, g) = 0
                    NegMomDefRHS(XCount, g) = 0
                    ShearDefLHS(XCount, g) = 0
                    ShearDefRHS(XCount, g) = 0
                Next

                'Saving self wt
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    For h = 1 To SpanInputCheck.SpansInBlock(XCount)
                        ' OldConcWt is span h's wet concrete weight for this pass: slab depth plus
                        ' ProvPonding times 0.7 times any downward deflection, multiplied by
                        ' concrete density plus ReoAllow, then by 9.81, divided by 1e6. Example:
                        ' depth 200, ProvPonding 1, deflection 10, density 2400 and ReoAllow 100
                        ' give 207 * 2500 * 9.81 / 1e6 = 5.08. Zero or upward deflection adds
                        ' nothing.
                        If Deflection(XCount, h) > 0 Then
                            OldConcWt(XCount, h) = (SpanInputCheck.SlabDepth(SpanInputCheck.OriginalSpanNo(XCount, h)) + SpanInputCheck.ProvPonding * 0.7 * Deflection(XCount, h)) * (SpanInputCheck.ConcDens(SpanInputCheck.OriginalSpanNo(XCount, h)) +
                            SpanInputCheck.ReoAllow(SpanInputCheck.OriginalSpanNo(XCount, h))) * 9.81 / 1000000.0#
                        Else
                            OldConcWt(XCount, h) = SpanInputCheck.SlabDepth(SpanInputCheck.OriginalSpanNo(XCount, h)) * (SpanInputCheck.ConcDens(SpanInputCheck.OriginalSpanNo(XCount, h)) + SpanInputCheck.ReoAllow(SpanInputCheck.OriginalSpanNo(XCount, h))) * 9.81 / 1000000.0#
                        End If


                        ' The cap of 30 bounds the wet weight whatever the deflection.
                        If OldConcWt(XCount, h) > 30 Then OldConcWt(XCount, h) = 30

                        ' Combines every span's concrete weight through the unit-load tables into
                        ' span g's end moments and shears. Deck self weight is added afterwards to
                        ' give the full wet load state.
                        NegMomDefLHS(XCount, g) = NegMomDefLHS(XCount, g) + NegativeMomentLHS(h, g) * OldConcWt(XCount, h)
                        NegMomDefRHS(XCount, g) = NegMomDefRHS(XCount, g) + NegativeMomentRHS(h, g) * OldConcWt(XCount, h)
                        ShearDefLHS(XCount, g) = ShearDefLHS(XCount, g) + ShearForceLHS(h, g) * OldConcWt(XCount, h)
                        ShearDefRHS(XCount, g) = ShearDefRHS(XCount, g) + ShearForceRHS(h, g) * OldConcWt(XCount, h)
                    Next

                    'Add in self wt
                    'LHS
                    NegMomDefLHS(XCount, g) = NegMomDefLHS(XCount, g) + NegMomSelfWtLHS(XCount, g)
                    'RHS
                    NegMomDefRHS(XCount, g) = NegMomDefRHS(XCount, g) + NegMomSelfWtRHS(XCount, g)
                    'LHS
                    ShearDefLHS(XCount, g) = ShearDefLHS(XCount, g) + ShearSelfWtLHS(XCount, g)
                    'RHS
                    ShearDefRHS(XCount, g) = ShearDefRHS(XCount, g) + ShearSelfWtRHS(XCount, g)
                Next

                ' At a cantilever's free end the moment and shear must be zero, so any value below
                ' 1e-6, including small negative ones, is set to zero. The same clamp is repeated
                ' inside the uniform-I branch below.
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    If g = 1 And SpanInputCheck.BlockSupportWidth(XCount, 1) = 0 Then
                        If ShearDefLHS(XCount, g) < 0.000001 Then ShearDefLHS(XCount, g) = 0
                        If NegMomDefLHS(XCount, g) < 0.000001 Then NegMomDefLHS(XCount, g) = 0
                    End If

                    If g = SpanInputCheck.SpansInBlock(XCount) And SpanInputCheck.BlockSupportWidth(XCount, SpanInputCheck.SpansInBlock(XCount) + 1) = 0 Then
                        If ShearDefRHS(XCount, g) < 0.000001 Then ShearDefRHS(XCount, g) = 0
                        If NegMomDefRHS(XCount, g) < 0.000001 Then NegMomDefRHS(XCount, g) = 0
                    End If
                Next


                ' On the uniform-I path each span's deflection is found here. Otherwise DefVaryI
                ' is called once per pass, and the loop repeats only if TryAgain is 1 afterwards.
                If SpanInputCheck.RibAttach = 0 Or (SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 0) Or (SpanInputCheck.RibAttach = 1 And SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    'Check if span is a cantilever
                    For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                        IsCantilever = 0
                        If g = 1 And SpanInputCheck.BlockSupportWidth(XCount, 1) = 0 Then
                            IsCantilever = 1
                            If ShearDefLHS(XCount, g) < 0.000001 Then ShearDefLHS(XCount, g) = 0
                            If NegMomDefLHS(XCount, g) < 0.000001 Then NegMomDefLHS(XCount, g) = 0
                        End If

                        If g = SpanInputCheck.SpansInBlock(XCount) And SpanInputCheck.BlockSupportWidth(XCount, SpanInputCheck.SpansInBlock(XCount) + 1) = 0 Then
                            IsCantilever = 1
                            If ShearDefRHS(XCount, g) < 0.000001 Then ShearDefRHS(XCount, g) = 0
                            If NegMomDefRHS(XCount, g) < 0.000001 Then NegMomDefRHS(XCount, g) = 0
                        End If

                        'Calculate shear and moment at start of span
                        Deflection1 = 0
                        Deflection2 = 0
                        Deflection3 = 0
                        Deflection4 = 0
                        ' For a span supported at both ends, x runs from the left support in
                        ' metres, and the beam equation gives EI y = ML x^2/2 + V x^3/6 - w x^4/24
                        ' + C1 x + C2. C2 = 0 from zero deflection at x = 0, and C1 from zero
                        ' deflection at x = L. The largest deflection is where the slope is zero,
                        ' which is the cubic A x^3 + B x^2 + C x + D = 0 set up here, with D equal
                        ' to that C1.
                        If IsCantilever = 0 Then
                            'Calculate the constants
                            w = SelfwtDeck + OldConcWt(XCount, g)
                            A = -w / 6
                            B = ShearDefLHS(XCount, g) / 2
                            C = NegMomDefLHS(XCount, g)
                            L = SpanInputCheck.BlockSpan(XCount, g) / 1000
                            D = -A / 4 * (SpanInputCheck.BlockSpan(XCount, g) / 1000) ^ 3 - B / 3 * (SpanInputCheck.BlockSpan(XCount, g) / 1000) ^ 2 - C * (SpanInputCheck.BlockSpan(XCount, g) / 1000) / 2
                            ' pconst and q reduce the cubic to the depressed form t^3 + p t + q =
                            ' 0, with x = t - B/(3A). When p is negative and |q/(2r)| is at most 1
                            ' there are three real roots, found by the trigonometric method.
                            ' Otherwise the single real root comes from Cardano's formula.
                            pconst = C / A - B ^ 2 / 3 / A ^ 2
                            q = 2 * B ^ 3 / 27 / (A ^ 3) - B * C / 3 / A ^ 2 + D / A
                            If pconst < -0.0001 Then
                                r = (-(pconst / 3) ^ 3) ^ 0.5
                                TRY_Renamed = -q / 2 / r
                            End If
                            If pconst < -0.0001 And (-TRY_Renamed * TRY_Renamed + 1) >= 0 Then
                                ' Atan(-t / Sqrt(1 - t^2)) + 2 Atan(1) equals Acos(t), so Theta is
                                ' Acos(-q / (2r)). Dividing by 3 and adding 0, 120 and 240 degrees
                                ' gives the three roots 2 r^(1/3) cos(...), since r^(1/3) equals
                                ' Sqrt(-p/3).
                                Theta = Math.Atan(-TRY_Renamed / Math.Sqrt(-TRY_Renamed * TRY_Renamed + 1)) + 2 * Math.Atan(1)
                                pi = 3.14159265358979

                                Theta = Theta / 3
                                y1 = 2 * Math.Abs(r) ^ (1 / 3) * r / Math.Abs(r) * Math.Cos(Theta)
                                y2 = 2 * Math.Abs(r) ^ (1 / 3) * r / Math.Abs(r) * Math.Cos(Theta + 120 * pi / 180)
                                y3 = 2 * Math.Abs(r) ^ (1 / 3) * r / Math.Abs(r) * Math.Cos(Theta + 240 * pi / 180)
                                ' Shifting back by B/(3A) turns each root t of the depressed cubic
                                ' into a position x along the span.
                                y1pre = y1 - B / 3 / A
                                y2pre = y2 - B / 3 / A
                                y3pre = y3 - B / 3 / A
                            Else
                                'Find real solution to cubic equation
                                'Calculate the discriminant
                                Delta = (q / 2) ^ 2 + (pconst / 3) ^ 3
                                ' Cardano's real root is the sum of the real cube roots of -q/2
                                ' plus and minus Sqrt(Delta). Each cube root is taken as |u|^(1/3)
                                ' times the sign of u, because raising a negative number to 1/3
                                ' gives NaN. Values within 1e-6 of zero count as zero so that
                                ' u/|u| never divides by zero.
                                If Delta >= 0 Then
                                    If -q / 2 + Math.Sqrt(Delta) < 0.000001 And -q / 2 + Math.Sqrt(Delta) > -0.000001 Then
                                        y1 = 0
                                    Else
                                        y1 = Math.Abs(-q / 2 + Math.Sqrt(Delta)) ^ (1 / 3) * (-q / 2 + Math.Sqrt(Delta)) / Math.Abs(-q / 2 + Math.Sqrt(Delta))
                                    End If
                                    If -q / 2 - Math.Sqrt(Delta) < 0.000001 And -q / 2 - Math.Sqrt(Delta) > -0.000001 Then
                                        y1 = y1
                                    Else
                                        y1 = y1 + Math.Abs(-q / 2 - Math.Sqrt(Delta)) ^ (1 / 3) * (-q / 2 - Math.Sqrt(Delta)) / Math.Abs(-q / 2 - Math.Sqrt(Delta))
                                    End If
                                Else
                                    ' A negative discriminant on this branch is reported to the
                                    ' user, and the calculation continues without a new root.
                                    msg = MsgBox("Error in deflection calculations. Check input parameters.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                End If
                                ' Only one real root exists on this branch, so all three
                                ' candidates take it.
                                y2 = y1
                                y3 = y1
                                y1pre = y1 - B / 3 / A
                                y2pre = y2 - B / 3 / A
                                y3pre = y3 - B / 3 / A
                            End If

                            'Check if roots are in the beam range
                            If y1pre >= 0 And y1pre <= SpanInputCheck.BlockSpan(XCount, g) / 1000 Then y1pre = y1pre Else y1pre = -1000
                            ' Negative roots and roots beyond the span are replaced by the
                            ' sentinel -1000, so they are skipped when deflections are evaluated
                            ' and compared.
                            If y2pre >= 0 And y2pre <= SpanInputCheck.BlockSpan(XCount, g) / 1000 Then y2pre = y2pre Else y2pre = -1000
                            If y3pre >= 0 And y3pre <= SpanInputCheck.BlockSpan(XCount, g) / 1000 Then y3pre = y3pre Else y3pre = -1000
                            'Calculate the constants
                            'LHS
                            C1 = w * L ^ 3 / 24 - ShearDefLHS(XCount, g) * L ^ 2 / 6 - NegMomDefLHS(XCount, g) * L / 2
                            ' C1 is fixed by zero deflection at the far support and equals D
                            ' above. C2 is zero because the left support does not move.
                            C2 = 0
                            'Calculate the deflection
                            'y1 deflection
                            If y1pre <> -1000 Then Deflection1 = -(ShearDefLHS(XCount, g) * y1pre ^ 3 / 6 - w * y1pre ^ 4 / 24 + NegMomDefLHS(XCount, g) * y1pre ^ 2 / 2 + C1 * y1pre + C2) / ESteel / IdeckDef(XCount, g) * 1000000000000.0#
                            'y2 deflection
                            If y2pre <> -1000 Then Deflection2 = -(ShearDefLHS(XCount, g) * y2pre ^ 3 / 6 - w * y2pre ^ 4 / 24 + NegMomDefLHS(XCount, g) * y2pre ^ 2 / 2 + C1 * y2pre + C2) / ESteel / IdeckDef(XCount, g) * 1000000000000.0#
                            'y3 deflection
                            If y3pre <> -1000 Then Deflection3 = -(ShearDefLHS(XCount, g) * y3pre ^ 3 / 6 - w * y3pre ^ 4 / 24 + NegMomDefLHS(XCount, g) * y3pre ^ 2 / 2 + C1 * y3pre + C2) / ESteel / IdeckDef(XCount, g) * 1000000000000.0#
                            ' Each deflection is the bracket, which is EI y, divided by E and I,
                            ' with its sign flipped so that downward is positive, then multiplied
                            ' by 1e12. Example: one span of 2 m with w = 5 and no end moments
                            ' gives V = 5 and C1 = 5*8/24 - 5*4/6 = -1.667. The slope is zero at x
                            ' = 1, where EI y = 5/6 - 5/24 - 1.667 = -1.042, which is 5wL^4/384.
                            Deflection4 = Deflection3

                            'Find maximum deflection
                            If y1pre <> -1000 Then
                                ' The first valid root seeds the result, and any larger valid
                                ' deflection replaces it. If all three candidates are upward
                                ' (negative), the one of largest magnitude is kept instead, with
                                ' its sign.
                                Deflection(XCount, g) = Deflection1
                            ElseIf y2pre <> -1000 Then
                                Deflection(XCount, g) = Deflection2
                            Else
                                Deflection(XCount, g) = Deflection3
                            End If
                            If Deflection1 > Deflection(XCount, g) And y1pre <> -1000 Then Deflection(XCount, g) = Deflection1
                            If Deflection2 > Deflection(XCount, g) And y2pre <> -1000 Then Deflection(XCount, g) = Deflection2
                            If Deflection3 > Deflection(XCount, g) And y3pre <> -1000 Then Deflection(XCount, g) = Deflection3
                            If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
                                Deflection(XCount, g) = Deflection1
                                If Math.Abs(Deflection2) > Math.Abs(Deflection(XCount, g)) Then Deflection(XCount, g) = Deflection2
                                If Math.Abs(Deflection3) > Math.Abs(Deflection(XCount, g)) Then Deflection(XCount, g) = Deflection3
                            End If
                        Else
                            ' A cantilever cannot use the two-support equations. For a cantilever
                            ' first span, x runs from the free end. The slope at the support must
                            ' match the next span's slope at its left end, C1next / EI, so C1 =
                            ' C1next + wL^3/6. Zero deflection at the support gives C2 = wL^4/24 -
                            ' C1 L.
                            If g = 1 Then
                                'Calculate the constants for the next beam
                                wnext = SelfwtDeck + OldConcWt(XCount, g + 1)
                                Lnext = SpanInputCheck.BlockSpan(XCount, g + 1) / 1000
                                C1next = wnext * Lnext ^ 3 / 24 - ShearDefLHS(XCount, g + 1) * Lnext ^ 2 / 6 - NegMomDefLHS(XCount, g + 1) * Lnext / 2
                                'Calculate the constants for this beam
                                'LHS
                                w = SelfwtDeck + OldConcWt(XCount, g)
                                L = SpanInputCheck.BlockSpan(XCount, g) / 1000
                                C1 = C1next + w * L ^ 3 / 6
                                C2 = w * L ^ 4 / 24 - C1 * L

                                'Calculate the deflection
                                'y1 deflection
                                'The point of maximum deflection occurs when the slope = 0 (at x = (6*C1/w)^(1/3)) 
                                y1pre = Math.Abs(6 * C1 / w) ^ (1 / 3) * (6 * C1 / w) / Math.Abs(6 * C1 / w)
                                ' The zero-slope point is the real cube root of 6 C1 / w, taken
                                ' with its sign. A point off the cantilever means there is no
                                ' interior peak, and Deflection1 becomes 0.
                                If y1pre >= 0 And y1pre <= SpanInputCheck.BlockSpan(XCount, g) / 1000 Then y1pre = y1pre Else y1pre = -1000
                                y2pre = 0
                                y3pre = 0
                                If y1pre <> -1000 Then Deflection1 = -(-w * y1pre ^ 4 / 24 + C1 * y1pre + C2) / ESteel / IdeckDef(XCount, g) * 1000000000000.0#
                                If y1pre = -1000 Then Deflection1 = 0
                                'RHS
                                Deflection2 = -C2 / ESteel / IdeckDef(XCount, g) * 1000000000000.0#
                                ' Deflection2 is the deflection at the free end (x = 0), which is
                                ' -C2 / EI alone. The larger magnitude of the tip and the interior
                                ' peak becomes the span's deflection.
                                Deflection3 = Deflection2
                                Deflection4 = Deflection3
                                'Find maximum deflection
                                Deflection(XCount, g) = Deflection1
                                If Math.Abs(Deflection2) > Math.Abs(Deflection1) Then Deflection(XCount, g) = Deflection2
                            Else
                                ' For a cantilever last span, the left end sits on the support, so
                                ' its slope must equal the previous span's slope at that span's
                                ' right end. The previous span's constants are rebuilt as on the
                                ' two-support path, and C1 = V Lp^2/2 - wp Lp^3/6 + ML Lp +
                                ' C1previous. C2 is then 0, and the zero-slope cubic is solved as
                                ' before with D = C1.
                                wprevious = SelfwtDeck + OldConcWt(XCount, g - 1)
                                Lprevious = SpanInputCheck.BlockSpan(XCount, g - 1) / 1000
                                C1previous = wprevious * Lprevious ^ 3 / 24 - ShearDefLHS(XCount, g - 1) * Lprevious ^ 2 / 6 - NegMomDefLHS(XCount, g - 1) * Lprevious / 2
                                C1 = ShearDefLHS(XCount, g - 1) * Lprevious ^ 2 / 2 - wprevious * Lprevious ^ 3 / 6 + NegMomDefLHS(XCount, g - 1) * Lprevious + C1previous
                                C2 = 0


                                'Calculate the constants
                                w = SelfwtDeck + OldConcWt(XCount, g)
                                A = -w / 6
                                B = ShearDefLHS(XCount, g) / 2
                                C = NegMomDefLHS(XCount, g)
                                L = SpanInputCheck.BlockSpan(XCount, g) / 1000
                                D = C1
                                pconst = C / A - B ^ 2 / 3 / A ^ 2
                                q = 2 * B ^ 3 / 27 / (A ^ 3) - B * C / 3 / A ^ 2 + D / A
                                'Select constants
                                If pconst < -0.0001 Then
                                    r = (-(pconst / 3) ^ 3) ^ 0.5
                                    TRY_Renamed = -q / 2 / r
                                End If
                                ' Same trigonometric or Cardano root selection as on the
                                ' two-support path, now using this span's load and end actions.
                                If pconst < -0.0001 And (-TRY_Renamed * TRY_Renamed + 1) >= 0 Then
                                    If (-TRY_Renamed * TRY_Renamed + 1) >= 0 Then
                                        Theta = Math.Atan(-TRY_Renamed / Math.Sqrt(-TRY_Renamed * TRY_Renamed + 1)) + 2 * Math.Atan(1)
                                    Else
                                        msg = MsgBox("Error in deflection calculations. Check input parameters.", MsgBoxStyle.OkOnly, "")
                                    End If

                                    pi = 3.1415927
                                    Theta = Theta / 3
                                    y1 = 2 * Math.Abs(r) ^ (1 / 3) * r / Math.Abs(r) * Math.Cos(Theta)
                                    y2 = 2 * Math.Abs(r) ^ (1 / 3) * r / Math.Abs(r) * Math.Cos(Theta + 120 * pi / 180)
                                    y3 = 2 * Math.Abs(r) ^ (1 / 3) * r / Math.Abs(r) * Math.Cos(Theta + 240 * pi / 180)
                                    y1pre = y1 - B / 3 / A
                                    y2pre = y2 - B / 3 / A
                                    y3pre = y3 - B / 3 / A
                                Else
                                    'Find real solution to cubic equation
                                    'Calculate the discriminant
                                    Delta = (q / 2) ^ 2 + (pconst / 3) ^ 3
                                    If Delta >= 0 Then
                                        If -q / 2 + Math.Sqrt(Delta) < 0.000001 And -q / 2 + Math.Sqrt(Delta) > -0.000001 Then
                                            y1 = 0
                                        Else
                                            y1 = Math.Abs(-q / 2 + Math.Sqrt(Delta)) ^ (1 / 3) * (-q / 2 + Math.Sqrt(Delta)) / Math.Abs(-q / 2 + Math.Sqrt(Delta))
                                        End If
                                        If -q / 2 - Math.Sqrt(Delta) < 0.000001 And -q / 2 - Math.Sqrt(Delta) > -0.000001 Then
                                            y1 = y1
                                        Else
                                            y1 = y1 + Math.Abs(-q / 2 - Math.Sqrt(Delta)) ^ (1 / 3) * (-q / 2 - Math.Sqrt(Delta)) / Math.Abs(-q / 2 - Math.Sqrt(Delta))
                                        End If
                                    Else
                                        msg = MsgBox("Error in deflection calculations. Check input parameters.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                    End If
                                    y2 = y1
                                    y3 = y1
                                    y1pre = y1 - B / 3 / A
                                    y2pre = y2 - B / 3 / A
                                    y3pre = y3 - B / 3 / A
                                End If

                                'Check if roots are in the beam range
                                If y1pre >= 0 And y1pre <= SpanInputCheck.BlockSpan(XCount, g) / 1000 Then y1pre = y1pre Else y1pre = -1000
                                If y2pre >= 0 And y2pre <= SpanInputCheck.BlockSpan(XCount, g) / 1000 Then y2pre = y2pre Else y2pre = -1000
                                If y3pre >= 0 And y3pre <= SpanInputCheck.BlockSpan(XCount, g) / 1000 Then y3pre = y3pre Else y3pre = -1000

                                'Calculate the deflection
                                'y1 deflection
                                If y1pre <> -1000 Then Deflection1 = -(ShearDefLHS(XCount, g) * y1pre ^ 3 / 6 - w * y1pre ^ 4 / 24 + NegMomDefLHS(XCount, g) * y1pre ^ 2 / 2 + C1 * y1pre + C2) / ESteel / IdeckDef(XCount, g) * 1000000000000.0#
                                'y2 deflection
                                If y2pre <> -1000 Then Deflection2 = -(ShearDefLHS(XCount, g) * y2pre ^ 3 / 6 - w * y2pre ^ 4 / 24 + NegMomDefLHS(XCount, g) * y2pre ^ 2 / 2 + C1 * y2pre + C2) / ESteel / IdeckDef(XCount, g) * 1000000000000.0#
                                'y3 deflection
                                If y3pre <> -1000 Then Deflection3 = -(ShearDefLHS(XCount, g) * y3pre ^ 3 / 6 - w * y3pre ^ 4 / 24 + NegMomDefLHS(XCount, g) * y3pre ^ 2 / 2 + C1 * y3pre + C2) / ESteel / IdeckDef(XCount, g) * 1000000000000.0#
                                ' Deflection4 is the free-end deflection at x = L. The span's
                                ' deflection is the largest magnitude among the tip and the valid
                                ' interior peaks, keeping its sign.
                                Deflection4 = -(ShearDefLHS(XCount, g) * L ^ 3 / 6 - w * L ^ 4 / 24 + NegMomDefLHS(XCount, g) * L ^ 2 / 2 + C1 * L + C2) / ESteel / IdeckDef(XCount, g) * 1000000000000.0#

                                'Find maximum deflection
                                Deflection(XCount, g) = Deflection4
                                If Math.Abs(Deflection1) > Math.Abs(Deflection4) Then Deflection(XCount, g) = Deflection1
                                If Math.Abs(Deflection2) > Math.Abs(Deflection(XCount, g)) Then Deflection(XCount, g) = Deflection2
                                If Math.Abs(Deflection3) > Math.Abs(Deflection(XCount, g)) Then Deflection(XCount, g) = Deflection3
                            End If
                        End If

                        'Calc PondIngs
                        If Deflection(XCount, g) > 0 Then
                            ' NewConcWt repeats the OldConcWt formula with the deflection just
                            ' found, and comparing the two decides whether another pass is needed.
                            ' Example: deflection rising from 0 to 10 with depth 200, ProvPonding
                            ' 1, density 2400 and ReoAllow 100 moves the weight from 4.905 to
                            ' 5.077, so TryAgain is set.
                            NewConcWt(XCount, g) = (SpanInputCheck.SlabDepth(SpanInputCheck.OriginalSpanNo(XCount, g)) + SpanInputCheck.ProvPonding * 0.7 * Deflection(XCount, g)) * (SpanInputCheck.ConcDens(SpanInputCheck.OriginalSpanNo(XCount, g)) +
                                SpanInputCheck.ReoAllow(SpanInputCheck.OriginalSpanNo(XCount, g))) * 9.81 / 1000000.0#
                        Else
                            NewConcWt(XCount, g) = SpanInputCheck.SlabDepth(SpanInputCheck.OriginalSpanNo(XCount, g)) * (SpanInputCheck.ConcDens(SpanInputCheck.OriginalSpanNo(XCount, g)) + SpanInputCheck.ReoAllow(SpanInputCheck.OriginalSpanNo(XCount, g))) * 9.81 / 1000000.0#
                        End If

                        ' Both weights share the cap of 30, so a span that reaches it stops
                        ' changing and no longer sets TryAgain.
                        If NewConcWt(XCount, g) > 30 Then NewConcWt(XCount, g) = 30

                        'Check accuracy
                        If Math.Abs(NewConcWt(XCount, g) - OldConcWt(XCount, g)) > 0.0001 Then TryAgain = 1


                        ' MaxDef keeps the largest magnitude and MinDef the smallest value among
                        ' the span deflection and the valid candidates. Deflection4 is tested only
                        ' when the third root is valid.
                        MaxDef(XCount, g) = Deflection(XCount, g)
                        MinDef(XCount, g) = Deflection(XCount, g)
                        If y1pre <> -1000 And Math.Abs(MaxDef(XCount, g)) < Math.Abs(Deflection1) Then MaxDef(XCount, g) = Deflection1
                        If y2pre <> -1000 And Math.Abs(MaxDef(XCount, g)) < Math.Abs(Deflection2) Then MaxDef(XCount, g) = Deflection2
                        If y3pre <> -1000 And Math.Abs(MaxDef(XCount, g)) < Math.Abs(Deflection3) Then MaxDef(XCount, g) = Deflection3
                        If y3pre <> -1000 And Math.Abs(MaxDef(XCount, g)) < Math.Abs(Deflection4) Then MaxDef(XCount, g) = Deflection4

                        If y1pre <> -1000 And MinDef(XCount, g) > Deflection1 Then MinDef(XCount, g) = Deflection1
                        If y2pre <> -1000 And MinDef(XCount, g) > Deflection2 Then MinDef(XCount, g) = Deflection2
                        If y3pre <> -1000 And MinDef(XCount, g) > Deflection3 Then MinDef(XCount, g) = Deflection3
                        If y3pre <> -1000 And MinDef(XCount, g) > Deflection4 Then MinDef(XCount, g) = Deflection4

                        ' The load and integration constants of this pass are stored for each
                        ' span. ConcreteWeight is stored under the whole-run span number and takes
                        ' OldConcWt, the weight this pass was analysed with, not NewConcWt. C1, C2
                        ' and w are reused as scratch in the envelope searches below, so they are
                        ' saved here.
                        wDef(XCount, g) = w
                        C1Def(XCount, g) = C1
                        C2Def(XCount, g) = C2
                        w1cDef(XCount, g) = w
                        w2cDef(XCount, g) = w
                        w3cDef(XCount, g) = w
                        ConcreteWeight(SpanInputCheck.OriginalSpanNo(XCount, g)) = OldConcWt(XCount, g)

                    Next
                Else
                    ' Varying-I deflection for a block whose HPPlusAllSpans is 0. The loop
                    ' condition then depends on the TryAgain value left after this call.
                    DefVaryI()
                End If
            Loop

            'Calc concrete loading


            'Calculate maximum concrete load components with respect to deflection
            For f = 1 To SpanInputCheck.SpansInBlock(XCount)
                ' Concrete envelope for span of interest f. Concrete is taken to cover a run of
                ' adjacent spans h to g, each span carrying its own OldConcWt, and every run is
                ' tried. Moving g forward adds one span to the run, so the sums are built up
                ' rather than recomputed. The worst run for each end and for the positive moment
                ' is kept, with its shear, reaction and the loads on the spans beside that end.
                NegMomConcLHS(XCount, f) = 0
                NegMomConcRHS(XCount, f) = 0
                ShearConcLHS(XCount, f) = 0
                ShearConcRHS(XCount, f) = 0
                ReacConcLHS(XCount, f) = 0
                ReacConcRHS(XCount, f) = 0

                Conc1LHSNegMom = 0 'Neg mom component LHS
                Conc1RHSNegMom = 0 'Neg mom component RHS
                Conc1ShearLoad1 = 0 'Load on LHS span for LHS neg mom
                Conc1ShearLoad2 = 0 'Load on span for LHS neg mom
                Conc2ShearLoad1 = 0 'Load on RHS span for RHS neg mom
                Conc2ShearLoad2 = 0 'Load on span for RHS neg mom
                Conc3PositiveMoment = 0
                Conc3LHSMoment = 0
                Conc3LHSShear = 0
                Conc1Shear = 0 'Shear at LHS span end
                Conc2Shear = 0 'Shear at RHS span end
                Conc1Reac = 0 'Reaction at LHS span end
                Conc1Reac2 = 0 'Reaction at RHS span end
                Conc3LHSLoad = 0
                PosMomConc(XCount, f) = 0

                ' h is the first span of the run; the running sums restart for each new h.
                For h = 1 To SpanInputCheck.SpansInBlock(XCount)
                    Conc1Moment = 0 'Neg mom LHS span end
                    Conc2LHSShear = 0 'Shear LHS span end
                    Conc1LHSShear = 0 'Reaction LHS span end
                    Conc2Moment = 0 'Neg mom RHS span end
                    Conc2RHSShear = 0 'Shear RHS span end
                    Conc1RHSShear = 0 'Reaction RHS span end
                    PosMom = 0

                    For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                        ' Only spans from h onward are added, so after span g the sums describe
                        ' the run h to g.
                        If g >= h Then
                            Conc1Moment += NegativeMomentLHS(g, f) * OldConcWt(XCount, g)
                            Conc2Moment += NegativeMomentRHS(g, f) * OldConcWt(XCount, g)
                            Conc2LHSShear += ShearForceLHS(g, f) * OldConcWt(XCount, g)
                            Conc2RHSShear += ShearForceRHS(g, f) * OldConcWt(XCount, g)
                            ' Each reaction adds the neighbouring span's shear at the same support
                            ' to span f's own end shear. Example: for f = 2 the left reaction also
                            ' takes ShearForceRHS of span 1 for the same loaded span g.
                            Conc1LHSShear += ShearForceLHS(g, f) * OldConcWt(XCount, g)
                            Conc1RHSShear += ShearForceRHS(g, f) * OldConcWt(XCount, g)
                            If f > 1 Then Conc1LHSShear += ShearForceRHS(g, f - 1) * OldConcWt(XCount, g)
                            If f < SpanInputCheck.SpansInBlock(XCount) Then Conc1RHSShear += ShearForceLHS(g, f + 1) * OldConcWt(XCount, g)

                            'Calc positive moments
                            If f <= g And f >= h Then
                                ' When span f is inside the run it carries OldConcWt(f), so shear
                                ' falls at that rate and zero shear lies V / w metres from the
                                ' left support. If that point is on the span, the peak V^2/(2w) +
                                ' ML is a candidate. Otherwise, or when span f is unloaded, the
                                ' moment is linear and the larger end moment wins. Example: V = 6,
                                ' w = 5 on span 3000 puts zero shear at 1.2 m, giving 3.6 plus ML.
                                If Conc2LHSShear / OldConcWt(XCount, f) >= 0 And Conc2LHSShear / OldConcWt(XCount, f) <= SpanInputCheck.BlockSpan(XCount, f) / 1000 Then
                                    PosMom = Conc2LHSShear ^ 2 / OldConcWt(XCount, f) / 2 + Conc1Moment
                                    If Conc1Moment > PosMom Then PosMom = Conc1Moment
                                    If -Conc2Moment > PosMom Then PosMom = -Conc2Moment
                                Else
                                    PosMom = Conc1Moment
                                    If -Conc2Moment > Conc1Moment Then PosMom = -Conc2Moment
                                End If
                            Else
                                PosMom = Conc1Moment
                                If -Conc2Moment > Conc1Moment Then PosMom = -Conc2Moment
                            End If

                            'Calc LHS neg mom to be increased
                            If Conc1LHSNegMom >= Conc1Moment Then
                                ' Left-end hogging is negative, so a run replaces the stored case
                                ' when its moment is smaller. On an exact tie it replaces it only
                                ' if its shear or reaction is larger in magnitude. Conc1ShearLoad1
                                ' and Conc1ShearLoad2 record the weight on span f - 1 and on span
                                ' f for that run, 0 for an unloaded span.
                                If Conc1LHSNegMom = Conc1Moment And (Math.Abs(Conc1Shear) - Math.Abs(Conc2LHSShear) < -0.000001 Or Math.Abs(Conc1Reac) - Math.Abs(Conc1LHSShear) < -0.000001) Then
                                    Conc1Shear = Conc2LHSShear
                                    Conc1Reac = Conc1LHSShear
                                    If f - 1 >= h And f - 1 <= g Then Conc1ShearLoad1 = OldConcWt(XCount, f - 1) Else Conc1ShearLoad1 = 0
                                    If f >= h And f <= g Then Conc1ShearLoad2 = OldConcWt(XCount, f) Else Conc1ShearLoad2 = 0
                                End If
                                If Conc1LHSNegMom > Conc1Moment Then
                                    Conc1Shear = Conc2LHSShear
                                    Conc1Reac = Conc1LHSShear
                                    If f - 1 >= h And f - 1 <= g Then Conc1ShearLoad1 = OldConcWt(XCount, f - 1) Else Conc1ShearLoad1 = 0
                                    If f >= h And f <= g Then Conc1ShearLoad2 = OldConcWt(XCount, f) Else Conc1ShearLoad2 = 0
                                End If
                                Conc1LHSNegMom = Conc1Moment
                            End If

                            'Calc RHS neg mom to be increased
                            If Conc1RHSNegMom <= Conc2Moment Then
                                ' Right-end hogging is positive, so the larger moment wins, with
                                ' the same tie rule. Conc2ShearLoad1 and Conc2ShearLoad2 record
                                ' the weights on span f + 1 and on span f.
                                If Conc1RHSNegMom = Conc2Moment And (Math.Abs(Conc2Shear) - Math.Abs(Conc2RHSShear) < -0.000001 Or Math.Abs(Conc1Reac2) - Math.Abs(Conc1RHSShear) < -0.000001) Then
                                    Conc2Shear = Conc2RHSShear
                                    Conc1Reac2 = Conc1RHSShear
                                    If f + 1 >= h And f + 1 <= g Then Conc2ShearLoad1 = OldConcWt(XCount, f + 1) Else Conc2ShearLoad1 = 0
                                    If f >= h And f <= g Then Conc2ShearLoad2 = OldConcWt(XCount, f) Else Conc2ShearLoad2 = 0
                                End If
                                If Conc1RHSNegMom < Conc2Moment Then
                                    Conc2Shear = Conc2RHSShear
                                    Conc1Reac2 = Conc1RHSShear
                                    If f + 1 >= h And f + 1 <= g Then Conc2ShearLoad1 = OldConcWt(XCount, f + 1) Else Conc2ShearLoad1 = 0
                                    If f >= h And f <= g Then Conc2ShearLoad2 = OldConcWt(XCount, f) Else Conc2ShearLoad2 = 0
                                End If
                                Conc1RHSNegMom = Conc2Moment
                            End If

                            ' The positive moment envelope keeps the run with the largest peak,
                            ' together with its left-end moment, left shear and the weight on span
                            ' f. The moment diagram of that run can be rebuilt from these three
                            ' values.
                            If Conc3PositiveMoment < PosMom Then
                                Conc3LHSMoment = Conc1Moment
                                Conc3LHSShear = Conc2LHSShear
                                If f >= h And f <= g Then Conc3LHSLoad = OldConcWt(XCount, f) Else Conc3LHSLoad = 0
                                Conc3PositiveMoment = PosMom
                            End If

                        End If
                    Next


                Next

                ' Copies the governing concrete cases for span f into the block result arrays.
                NegMomConcLHS(XCount, f) = Conc1LHSNegMom
                NegMomConcRHS(XCount, f) = Conc1RHSNegMom
                'LHS shear
                ShearConcLHS(XCount, f) = Conc1Shear
                'RHS shear
                ShearConcRHS(XCount, f) = Conc2Shear
                'LHS reaction
                ReacConcLHS(XCount, f) = Conc1Reac
                'RHS reaction
                ReacConcRHS(XCount, f) = Conc1Reac2

                ConcLoadLHSSpanNegMomLHS(XCount, f) = Conc1ShearLoad1
                ConcLoadSpanNegMomLHS(XCount, f) = Conc1ShearLoad2
                ConcLoadRHSSpanNegMomRHS(XCount, f) = Conc2ShearLoad1
                ConcLoadSpanNegMomRHS(XCount, f) = Conc2ShearLoad2
                ShearLHSConcPosMom(XCount, f) = Conc3LHSShear
                NegMomLHSConcPosMom(XCount, f) = Conc3LHSMoment
                ConcLoadPosMom(XCount, f) = Conc3LHSLoad
                PosMomConc(XCount, f) = Conc3PositiveMoment

            Next



            'Calculate maximum concrete load components with respect to MEMBER shear
            For f = 1 To SpanInputCheck.SpansInBlock(XCount)
                ' Q envelope for span f. First the single loaded span that gives the worst case at
                ' each end and the worst positive moment is found, using factor FF. A second stage
                ' then adds loads on other spans, using factor FI, wherever they make those cases
                ' worse. AnalysisOpt 2 limits the added spans to f - 1, f and f + 1, while values
                ' of 1 or less allow all spans.
                NegMomQLHS(XCount, f) = 0
                NegMomQRHS(XCount, f) = 0
                ShearQLHS(XCount, f) = 0
                ShearQRHS(XCount, f) = 0
                ReacQLHS(XCount, f) = 0
                ReacQRHS(XCount, f) = 0
                PosMomQ(XCount, f) = 0


                Conc1LHSNegMom = 0 'Neg mom component LHS
                Conc1RHSNegMom = 0 'Neg mom component RHS
                Conc1ShearLoad1 = 0 'Load on LHS span for LHS neg mom
                Conc1ShearLoad2 = 0 'Load on span for LHS neg mom
                Conc2ShearLoad1 = 0 'Load on RHS span for RHS neg mom
                Conc2ShearLoad2 = 0 'Load on span for RHS neg mom
                Conc3PositiveMoment = 0
                Conc3LHSMoment = 0
                Conc3LHSLoad = 0
                Conc1Shear = 0 'Shear at LHS span end
                Conc2Shear = 0 'Shear at RHS span end
                Conc1Reac = 0 'Reaction at LHS span end
                Conc1Reac2 = 0 'Reaction at RHS span end

                ' h is the single loaded span being tried; all other spans are empty in this
                ' stage.
                For h = 1 To SpanInputCheck.SpansInBlock(XCount)
                    If SpanInputCheck.DesignStandard = "AS" Then
                        FF = 1
                    End If

                    ' Under BS the single-span factor is 4.5 divided by the span in metres, and
                    ' never below 1.5. Example: span 2000 gives 2.25, and span 4000 gives 1.125,
                    ' which is raised to 1.5. If DesignStandard is neither AS nor BS, FF keeps its
                    ' previous value.
                    If SpanInputCheck.DesignStandard = "BS" Then
                        FF = 4.5 / SpanInputCheck.BlockSpan(XCount, h) * 1000
                    End If
                    If SpanInputCheck.DesignStandard = "BS" And FF < 1.5 Then FF = 1.5


                    ' Span 1 seeds every envelope, so spans tried later always have a value to
                    ' beat. AA, BB and CCSpan start at span 1, and the load flags record whether
                    ' span 1 is f or beside it.
                    If h = 1 Then
                        Conc1LHSNegMom = NegativeMomentLHS(h, f) * FF
                        Conc1RHSNegMom = NegativeMomentRHS(h, f) * FF
                        Conc1Shear = ShearForceLHS(h, f) * FF
                        Conc2Shear = ShearForceRHS(h, f) * FF
                        Conc1Reac = ShearForceLHS(h, f) * FF
                        Conc1Reac2 = ShearForceRHS(h, f) * FF
                        If f > 1 Then Conc1Reac = ShearForceLHS(h, f) * FF + ShearForceRHS(h, f - 1) * FF
                        If f < SpanInputCheck.SpansInBlock(XCount) Then Conc1Reac2 = ShearForceRHS(h, f) * FF + ShearForceLHS(h, f + 1) * FF
                        If h = f Then
                            ' With load FF on span f, zero shear lies V * FF / FF = V metres from
                            ' the left support, so the unit-load shear decides whether the
                            ' parabolic peak is on the span.
                            If ShearForceLHS(h, f) * FF / FF >= 0 And ShearForceLHS(h, f) * FF / FF <= SpanInputCheck.BlockSpan(XCount, h) / 1000 Then
                                Conc3PositiveMoment = (ShearForceLHS(h, f) * FF) ^ 2 / FF / 2 + NegativeMomentLHS(h, f) * FF
                                If NegativeMomentLHS(h, f) * FF > Conc3PositiveMoment Then Conc3PositiveMoment = NegativeMomentLHS(h, f) * FF
                                If -NegativeMomentRHS(h, f) * FF > Conc3PositiveMoment Then Conc3PositiveMoment = -NegativeMomentRHS(h, f) * FF
                            Else
                                Conc3PositiveMoment = NegativeMomentLHS(h, f) * FF
                                If -NegativeMomentRHS(h, f) * FF > Conc3PositiveMoment Then Conc3PositiveMoment = -NegativeMomentRHS(h, f) * FF
                            End If
                        End If
                        If h <> f Then
                            Conc3PositiveMoment = NegativeMomentLHS(h, f) * FF
                            If -NegativeMomentRHS(h, f) * FF > Conc3PositiveMoment Then Conc3PositiveMoment = -NegativeMomentRHS(h, f) * FF
                        End If

                        Conc3LHSMoment = NegativeMomentLHS(h, f) * FF 'Store neg mom component
                        Conc3LHSShear = ShearForceLHS(h, f) * FF 'Store neg mom component
                        AA = h 'Span end moment is at
                        BB = h 'Moment at LHS is at
                        CCSpan = h 'Moment at RHS is at
                        If h = f Then Conc3LHSLoad = 1 * FF
                        If h = f Then Conc1ShearLoad2 = 1 * FF
                        If h = f Then Conc2ShearLoad2 = 1 * FF
                        If h = f - 1 Then Conc1ShearLoad1 = 1 * FF
                        If h = f + 1 Then Conc2ShearLoad1 = 1 * FF
                    Else
                        ' For later spans, the reaction at each end of span f is built first so it
                        ' can be compared on ties.
                        Conc1LHSShear = ShearForceLHS(h, f) * FF
                        Conc1RHSShear = ShearForceRHS(h, f) * FF
                        If f > 1 Then Conc1LHSShear = Conc1LHSShear + ShearForceRHS(h, f - 1) * FF
                        If f < SpanInputCheck.SpansInBlock(XCount) Then Conc1RHSShear = Conc1RHSShear + ShearForceLHS(h, f + 1) * FF

                        'Change sign of neg moment for hogging
                        'Calc LHS neg mom to be increased
                        If Conc1LHSNegMom >= NegativeMomentLHS(h, f) * FF Then
                            ' A span whose factored hogging equals the stored value still takes
                            ' over if its shear or reaction is larger, and a strictly larger
                            ' hogging always takes over. AA then becomes that span, and the load
                            ' flags are reset to show only it.
                            If Conc1LHSNegMom = NegativeMomentLHS(h, f) * FF And Math.Abs(Conc1Shear) - Math.Abs(ShearForceLHS(h, f) * FF) < -0.000001 Then
                                Conc1Shear = ShearForceLHS(h, f) * FF 'Store neg mom component shear
                                AA = h 'Span end moment is at
                                If h = f Then Conc1ShearLoad2 = 1 * FF Else Conc1ShearLoad2 = 0
                                If h = f - 1 Then Conc1ShearLoad1 = 1 * FF Else Conc1ShearLoad1 = 0
                            End If
                            If Conc1LHSNegMom = NegativeMomentLHS(h, f) * FF And Math.Abs(Conc1Reac) - Math.Abs(Conc1LHSShear) < -0.000001 Then
                                Conc1Reac = Conc1LHSShear 'Store neg mom component shear
                                AA = h 'Span end moment is at
                                If h = f Then Conc1ShearLoad2 = 1 * FF Else Conc1ShearLoad2 = 0
                                If h = f - 1 Then Conc1ShearLoad1 = 1 * FF Else Conc1ShearLoad1 = 0
                            End If
                            If Not (Conc1LHSNegMom = NegativeMomentLHS(h, f) * FF) Then
                                Conc1Shear = ShearForceLHS(h, f) * FF
                                Conc1Reac = Conc1LHSShear
                                AA = h 'Span end moment is at
                                If h = f Then Conc1ShearLoad2 = 1 * FF Else Conc1ShearLoad2 = 0
                                If h = f - 1 Then Conc1ShearLoad1 = 1 * FF Else Conc1ShearLoad1 = 0
                            End If
                            Conc1LHSNegMom = NegativeMomentLHS(h, f) * FF 'Store neg mom component
                        End If

                        'Calc RHS neg mom to be increased
                        If Conc1RHSNegMom <= NegativeMomentRHS(h, f) * FF Then
                            ' The right-end search mirrors the left one. It keeps the largest
                            ' value and records the governing span in BB.
                            If Conc1RHSNegMom = NegativeMomentRHS(h, f) * FF And Math.Abs(Conc2Shear) - Math.Abs(ShearForceRHS(h, f) * FF) < -0.000001 Then
                                Conc2Shear = ShearForceRHS(h, f) * FF
                                BB = h
                                If h = f Then Conc2ShearLoad2 = 1 * FF Else Conc2ShearLoad2 = 0
                                If h = f + 1 Then Conc2ShearLoad1 = 1 * FF Else Conc2ShearLoad1 = 0
                            End If
                            If Conc1RHSNegMom = NegativeMomentRHS(h, f) * FF And Math.Abs(Conc1Reac2) - Math.Abs(Conc1RHSShear) < -0.000001 Then
                                Conc1Reac2 = Conc1RHSShear
                                BB = h
                                If h = f Then Conc2ShearLoad2 = 1 * FF Else Conc2ShearLoad2 = 0
                                If h = f + 1 Then Conc2ShearLoad1 = 1 * FF Else Conc2ShearLoad1 = 0
                            End If
                            If Not (Conc1RHSNegMom = NegativeMomentRHS(h, f) * FF) Then
                                Conc2Shear = ShearForceRHS(h, f) * FF
                                Conc1Reac2 = Conc1RHSShear
                                BB = h 'Moment at RHS is at
                                If h = f Then Conc2ShearLoad2 = 1 * FF Else Conc2ShearLoad2 = 0
                                If h = f + 1 Then Conc2ShearLoad1 = 1 * FF Else Conc2ShearLoad1 = 0
                            End If
                            Conc1RHSNegMom = NegativeMomentRHS(h, f) * FF 'Store neg mom component
                        End If

                        'Calc positive moments at span under investigation
                        If h = f Then
                            ' Only when the loaded span is f itself does f carry load along its
                            ' length, so only then is the parabolic peak possible. Loading any
                            ' other span leaves f with a linear moment, and only its end moments
                            ' count.
                            If ShearForceLHS(h, f) >= 0 And ShearForceLHS(h, f) <= SpanInputCheck.BlockSpan(XCount, h) / 1000 Then
                                PosMom = (ShearForceLHS(h, f) * FF) ^ 2 / 2 / FF + NegativeMomentLHS(h, f) * FF
                                If PosMom < NegativeMomentLHS(h, f) * FF Then PosMom = NegativeMomentLHS(h, f) * FF
                                If -NegativeMomentRHS(h, f) * FF > PosMom Then PosMom = -NegativeMomentRHS(h, f) * FF
                            Else
                                PosMom = NegativeMomentLHS(h, f) * FF
                                If -NegativeMomentRHS(h, f) * FF > PosMom Then PosMom = -NegativeMomentRHS(h, f) * FF
                            End If
                        End If
                        'Calc positive moments
                        If h <> f Then
                            PosMom = NegativeMomentLHS(h, f) * FF
                            If -NegativeMomentRHS(h, f) * FF > PosMom Then PosMom = -NegativeMomentRHS(h, f) * FF
                        End If


                        ' A larger positive moment replaces the stored case, and CCSpan records
                        ' which span produced it.
                        If PosMom > Conc3PositiveMoment Then
                            Conc3LHSMoment = NegativeMomentLHS(h, f) * FF
                            Conc3LHSShear = ShearForceLHS(h, f) * FF
                            If h = f Then Conc3LHSLoad = 1 * FF Else Conc3LHSLoad = 0
                            CCSpan = h
                            Conc3PositiveMoment = PosMom
                        End If
                    End If
                Next



                ' CC1 to CC5 hold the best single extra span found in the next stage, where CC1 =
                ' 0 means none was found. They start from the governing positive case, so an
                ' addition has to beat it.
                CC1 = 0
                CC2 = Conc3LHSMoment
                CC3 = Conc3LHSShear
                CC4 = Conc3LHSLoad
                CC5 = Conc3PositiveMoment


                ' Second stage: for each span g other than the governing one, FI is its load
                ' factor. Under BS it is 4.5 / span in metres / 3, and at least 0.5. Example:
                ' spans 2000 and 4000 give 0.75 and 0.375; the second is first raised to 0.5.
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    If SpanInputCheck.DesignStandard = "AS" Then
                        FI = 1
                    End If
                    If SpanInputCheck.DesignStandard = "BS" Then
                        FI = 4.5 / SpanInputCheck.BlockSpan(XCount, g) * 1000 / 3 'distributed 1 m either side of linear load
                    End If
                    If SpanInputCheck.DesignStandard = "BS" And FI < 0.5 Then FI = 0.5


                    ' Adds span g's factored left-end moment to the governing hogging case when it
                    ' makes that case more negative, together with its shear and its share of the
                    ' reaction. When the contribution is exactly zero, the shear or reaction is
                    ' added only if that increases its magnitude, and the shear only if its sign
                    ' matches.
                    If g <> AA Then
                        Conc1LHSShear = ShearForceLHS(g, f) * FI
                        Conc1RHSShear = ShearForceRHS(g, f) * FI
                        If f > 1 Then Conc1LHSShear = Conc1LHSShear + ShearForceRHS(g, f - 1) * FI
                        If f < SpanInputCheck.SpansInBlock(XCount) Then Conc1RHSShear = Conc1RHSShear + ShearForceLHS(g, f + 1) * FI

                        'Optional items to increase neg mom and shear
                        If SpanInputCheck.AnalysisOpt <= 1 Or (SpanInputCheck.AnalysisOpt = 2 And g = f + 1) Or (SpanInputCheck.AnalysisOpt = 2 And g = f - 1) Or (SpanInputCheck.AnalysisOpt = 2 And g = f) Then
                            ' Under BS an added span's factor is raised to at least the governing
                            ' span AA's factor. Example: with AA a span of 2000, the 4000 span
                            ' above uses 0.75 instead of 0.5.
                            If SpanInputCheck.DesignStandard = "BS" And FI < 4.5 / SpanInputCheck.BlockSpan(XCount, AA) * 1000 / 3 Then FI = 4.5 / SpanInputCheck.BlockSpan(XCount, AA) * 1000 / 3

                            If Conc1LHSNegMom + NegativeMomentLHS(g, f) * FI < Conc1LHSNegMom Then
                                Conc1LHSNegMom = Conc1LHSNegMom + NegativeMomentLHS(g, f) * FI
                                Conc1Shear = Conc1Shear + ShearForceLHS(g, f) * FI
                                Conc1Reac = Conc1Reac + Conc1LHSShear
                                If g = f Then Conc1ShearLoad2 = 1 * FI
                                If g = f - 1 Then Conc1ShearLoad1 = 1 * FI
                            ElseIf Conc1LHSNegMom + NegativeMomentLHS(g, f) * FI = Conc1LHSNegMom Then
                                If Math.Abs(Conc1Shear) - Math.Abs(Conc1Shear + ShearForceLHS(g, f) * FI) < -0.000001 And Math.Sign(Conc1Shear) = Math.Sign(ShearForceLHS(g, f)) Then
                                    Conc1Shear = Conc1Shear + ShearForceLHS(g, f) * FI
                                    If g = f Then Conc1ShearLoad2 = 1 * FI
                                    If g = f - 1 Then Conc1ShearLoad1 = 1 * FI
                                End If
                                If Math.Abs(Conc1Reac) - Math.Abs(Conc1Reac + Conc1LHSShear) < -0.000001 Then
                                    Conc1Reac = Conc1Reac + Conc1LHSShear
                                    If g = f Then Conc1ShearLoad2 = 1 * FI
                                    If g = f - 1 Then Conc1ShearLoad1 = 1 * FI
                                End If
                            End If


                        End If
                    End If
                    If SpanInputCheck.DesignStandard = "AS" Then
                        FI = 1
                    End If
                    If SpanInputCheck.DesignStandard = "BS" Then
                        FI = 4.5 / SpanInputCheck.BlockSpan(XCount, g) * 1000 / 3 'distributed 1 m either side of linear load
                    End If
                    If SpanInputCheck.DesignStandard = "BS" And FI < 0.5 Then FI = 0.5

                    ' Mirror of the left-end step for the right end, adding contributions that
                    ' increase the positive hogging value, with BB as the governing span.
                    If g <> BB Then
                        Conc1LHSShear = ShearForceLHS(g, f) * FI
                        Conc1RHSShear = ShearForceRHS(g, f) * FI
                        If f > 1 Then Conc1LHSShear = Conc1LHSShear + ShearForceRHS(g, f - 1) * FI
                        If f < SpanInputCheck.SpansInBlock(XCount) Then Conc1RHSShear = Conc1RHSShear + ShearForceLHS(g, f + 1) * FI

                        'Optional items to increase neg mom and shear
                        If SpanInputCheck.AnalysisOpt <= 1 Or (SpanInputCheck.AnalysisOpt = 2 And g = f + 1) Or (SpanInputCheck.AnalysisOpt = 2 And g = f - 1) Or (SpanInputCheck.AnalysisOpt = 2 And g = f) Then
                            If SpanInputCheck.DesignStandard = "BS" And FI < 4.5 / SpanInputCheck.BlockSpan(XCount, BB) * 1000 / 3 Then FI = 4.5 / SpanInputCheck.BlockSpan(XCount, BB) * 1000 / 3

                            If Conc1RHSNegMom + NegativeMomentRHS(g, f) * FI > Conc1RHSNegMom Then
                                Conc1RHSNegMom = Conc1RHSNegMom + NegativeMomentRHS(g, f) * FI
                                Conc2Shear = Conc2Shear + ShearForceRHS(g, f) * FI
                                Conc1Reac2 = Conc1Reac2 + Conc1RHSShear
                                If g = f Then Conc2ShearLoad2 = 1 * FI
                                If g = f + 1 Then Conc2ShearLoad1 = 1 * FI
                            ElseIf Conc1RHSNegMom + NegativeMomentRHS(g, f) * FI = Conc1RHSNegMom Then
                                If Math.Abs(Conc2Shear) - Math.Abs(Conc2Shear + ShearForceRHS(g, f) * FI) < -0.000001 And Math.Sign(Conc2Shear) = Math.Sign(ShearForceRHS(g, f)) Then
                                    Conc2Shear = Conc2Shear + ShearForceRHS(g, f) * FI
                                    If g = f Then Conc2ShearLoad2 = 1 * FI
                                    If g = f + 1 Then Conc2ShearLoad1 = 1 * FI
                                End If
                                If Math.Abs(Conc1Reac2) - Math.Abs(Conc1Reac2 + Conc1RHSShear) < -0.000001 Then
                                    Conc1Reac2 = Conc1Reac2 + Conc1RHSShear
                                    If g = f Then Conc2ShearLoad2 = 1 * FI
                                    If g = f + 1 Then Conc2ShearLoad1 = 1 * FI
                                End If
                            End If
                        End If
                    End If


                    If SpanInputCheck.DesignStandard = "AS" Then
                        FI = 1
                    End If
                    If SpanInputCheck.DesignStandard = "BS" Then
                        FI = 4.5 / SpanInputCheck.BlockSpan(XCount, g) * 1000 / 3 'distributed 1 m either side of linear load
                    End If
                    If SpanInputCheck.DesignStandard = "BS" And FI < 0.5 Then FI = 0.5

                    'Add the positive moment
                    If g <> CCSpan Then
                        ' Tries adding span g to the governing positive case. FF here is the total
                        ' load on span f after the addition: the case's own load, plus 1 under AS
                        ' or FI under BS when g is span f. If f is loaded, the peak lies at V / FF
                        ' metres when that is on the span, and both end moments are also
                        ' candidates. If f is unloaded, the moment is linear. Example: V = 2 and
                        ' FF = 2 on span 3000 put the peak at 1 m, equal to 1 plus ML.
                        If SpanInputCheck.AnalysisOpt <= 1 Or (SpanInputCheck.AnalysisOpt = 2 And g = f + 1) Or (SpanInputCheck.AnalysisOpt = 2 And g = f - 1) Or (SpanInputCheck.AnalysisOpt = 2 And g = f) Then
                            If SpanInputCheck.DesignStandard = "AS" And g = f Then FF = Conc3LHSLoad + 1
                            If SpanInputCheck.DesignStandard = "AS" And g <> f Then FF = Conc3LHSLoad
                            If SpanInputCheck.DesignStandard = "BS" And g = f Then FF = FI + Conc3LHSLoad
                            If SpanInputCheck.DesignStandard = "BS" And g <> f Then FF = Conc3LHSLoad
                            If FF > 0 Then
                                y1pre = (ShearForceLHS(g, f) * FI + Conc3LHSShear) / FF
                                If y1pre >= 0 And y1pre <= SpanInputCheck.BlockSpan(XCount, f) / 1000 Then
                                    PosMom = (ShearForceLHS(g, f) * FI + Conc3LHSShear) ^ 2 / 2 / FF + (NegativeMomentLHS(g, f) * FI + Conc3LHSMoment)
                                    C1 = NegativeMomentLHS(g, f) * FI + Conc3LHSMoment
                                    C2 = ShearForceLHS(g, f) * FI + Conc3LHSShear
                                    C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 - FF * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2 + C1
                                    If PosMom < C1 Then PosMom = C1
                                    If PosMom < C2 Then PosMom = C2
                                Else
                                    C1 = NegativeMomentLHS(g, f) * FI + Conc3LHSMoment
                                    C2 = ShearForceLHS(g, f) * FI + Conc3LHSShear
                                    C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 - FF * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2 + C1
                                    PosMom = C1
                                    If C2 > C1 Then PosMom = C2
                                End If
                            Else
                                C1 = NegativeMomentLHS(g, f) * FI + Conc3LHSMoment
                                C2 = ShearForceLHS(g, f) * FI + Conc3LHSShear
                                C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 + C1
                                PosMom = C1
                                If C2 > C1 Then PosMom = C2
                            End If
                            ' Only the single best addition is recorded here. It must at least
                            ' match the governing positive moment and beat any earlier addition.
                            If PosMom >= Conc3PositiveMoment And PosMom > CC5 Then
                                CC1 = g 'Positive moment calc must be at g th concrete load
                                CC2 = Conc3LHSMoment + NegativeMomentLHS(g, f) * FI
                                CC3 = Conc3LHSShear + ShearForceLHS(g, f) * FI
                                If g = f Then CC4 = Conc3LHSLoad + 1 * FI Else CC4 = Conc3LHSLoad
                                CC5 = PosMom
                            End If
                        End If
                    End If
                Next
                ' The best single addition, if there is one, becomes the new positive case before
                ' the final stage.
                Conc3LHSMoment = CC2
                Conc3LHSShear = CC3
                Conc3LHSLoad = CC4
                Conc3PositiveMoment = CC5


                ' Final stage: each remaining span except the governing one and the first addition
                ' is added in turn whenever it does not lower the positive moment, so the case can
                ' grow to several loaded spans.
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    If SpanInputCheck.DesignStandard = "AS" Then
                        FI = 1
                    End If
                    If SpanInputCheck.DesignStandard = "BS" Then
                        FI = 4.5 / SpanInputCheck.BlockSpan(XCount, g) * 1000 / 3 'distributed 1 m either side of linear load
                    End If
                    If SpanInputCheck.DesignStandard = "BS" And FI < 0.5 Then FI = 0.5

                    If g <> CCSpan And g <> CC1 Then
                        'Optional items to increase neg mom and shear
                        If SpanInputCheck.AnalysisOpt <= 1 Or (SpanInputCheck.AnalysisOpt = 2 And g = f + 1) Or (SpanInputCheck.AnalysisOpt = 2 And g = f - 1) Or (SpanInputCheck.AnalysisOpt = 2 And g = f) Then
                            If SpanInputCheck.DesignStandard = "AS" And g = f Then FF = Conc3LHSLoad + 1
                            If SpanInputCheck.DesignStandard = "AS" And g <> f Then FF = Conc3LHSLoad
                            If SpanInputCheck.DesignStandard = "BS" And g = f Then FF = FI + Conc3LHSLoad
                            If SpanInputCheck.DesignStandard = "BS" And g <> f Then FF = Conc3LHSLoad
                            If FF > 0 Then
                                y1pre = (ShearForceLHS(g, f) * FI + Conc3LHSShear) / FF
                                If y1pre >= 0 And y1pre <= SpanInputCheck.BlockSpan(XCount, f) / 1000 Then
                                    PosMom = (ShearForceLHS(g, f) * FI + Conc3LHSShear) ^ 2 / 2 / FF + (NegativeMomentLHS(g, f) * FI + Conc3LHSMoment)
                                    C1 = NegativeMomentLHS(g, f) * FI + Conc3LHSMoment
                                    C2 = ShearForceLHS(g, f) * FI + Conc3LHSShear
                                    C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 - FF * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2 + C1
                                    If PosMom < C1 Then PosMom = C1
                                    If PosMom < C2 Then PosMom = C2
                                Else
                                    C1 = NegativeMomentLHS(g, f) * FI + Conc3LHSMoment
                                    C2 = ShearForceLHS(g, f) * FI + Conc3LHSShear
                                    C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 - FF * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2 + C1
                                    PosMom = C1
                                    If C2 > C1 Then PosMom = C2
                                End If
                            Else
                                C1 = NegativeMomentLHS(g, f) * FI + Conc3LHSMoment
                                C2 = ShearForceLHS(g, f) * FI + Conc3LHSShear
                                C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 + C1
                                PosMom = C1
                                If C2 > C1 Then PosMom = C2
                            End If
                            If PosMom >= Conc3PositiveMoment Then
                                Conc3LHSMoment = Conc3LHSMoment + NegativeMomentLHS(g, f) * FI
                                Conc3LHSShear = Conc3LHSShear + ShearForceLHS(g, f) * FI
                                If g = f Then Conc3LHSLoad = Conc3LHSLoad + 1 * FI
                                Conc3PositiveMoment = PosMom
                            End If
                        End If
                    End If
                Next
                ' Copies the Q results for span f. The load arrays hold the FF or FI factor, or 0,
                ' for the spans that contribute to each case.
                NegMomQLHS(XCount, f) = Conc1LHSNegMom
                NegMomQRHS(XCount, f) = Conc1RHSNegMom
                ShearQLHS(XCount, f) = Conc1Shear
                ShearQRHS(XCount, f) = Conc2Shear
                ReacQLHS(XCount, f) = Conc1Reac
                ReacQRHS(XCount, f) = Conc1Reac2
                LoadQLHSSpanNegMomLHS(XCount, f) = Conc1ShearLoad1
                LoadQSpanNegMomLHS(XCount, f) = Conc1ShearLoad2
                LoadQSpanNegMomRHS(XCount, f) = Conc2ShearLoad2
                LoadQRHSSpanNegMomRHS(XCount, f) = Conc2ShearLoad1
                NegMomLHSQPosMom(XCount, f) = Conc3LHSMoment
                ShearLHSQPosMom(XCount, f) = Conc3LHSShear
                LoadQPosMom(XCount, f) = Conc3LHSLoad
                PosMomQ(XCount, f) = Conc3PositiveMoment
            Next

            ' Stacked material envelope. It follows the same two-stage search as the Q case, but
            ' each span's load is StackdMat under its whole-run span number. There is no extra
            ' factor and no AnalysisOpt restriction.
            For f = 1 To SpanInputCheck.SpansInBlock(XCount)
                NegMomStackdMatLHS(XCount, f) = 0
                NegMomStackdMatRHS(XCount, f) = 0
                ShearStackdMatLHS(XCount, f) = 0
                ShearStackdMatRHS(XCount, f) = 0
                ReacStackdMatLHS(XCount, f) = 0
                ReacStackdMatRHS(XCount, f) = 0
                PosMomStackdMat(XCount, f) = 0


                Conc1LHSNegMom = 0 'Neg mom component LHS
                Conc1RHSNegMom = 0 'Neg mom component RHS
                Conc1ShearLoad1 = 0 'Load on LHS span for LHS neg mom
                Conc1ShearLoad2 = 0 'Load on span for LHS neg mom
                Conc2ShearLoad1 = 0 'Load on RHS span for RHS neg mom
                Conc2ShearLoad2 = 0 'Load on span for RHS neg mom
                Conc3PositiveMoment = 0
                Conc3LHSMoment = 0
                Conc3LHSLoad = 0
                Conc1Shear = 0 'Shear at LHS span end
                Conc2Shear = 0 'Shear at RHS span end
                Conc1Reac = 0 'Reaction at LHS span end
                Conc1Reac2 = 0 'Reaction at RHS span end

                For h = 1 To SpanInputCheck.SpansInBlock(XCount)
                    If h = 1 Then
                        ' Span 1 seeds all envelopes, as in the Q search. The parabolic peak is
                        ' used only when span 1 is f and carries material.
                        Conc1LHSNegMom = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        Conc1RHSNegMom = NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        Conc1Shear = ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        Conc2Shear = ShearForceRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        Conc1Reac = ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        Conc1Reac2 = ShearForceRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        If f > 1 Then Conc1Reac = ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) + ShearForceRHS(h, f - 1) * StackdMat(OriginalSpanNo(XCount, h))
                        If f < SpanInputCheck.SpansInBlock(XCount) Then Conc1Reac2 = ShearForceRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) + ShearForceLHS(h, f + 1) * StackdMat(OriginalSpanNo(XCount, h))
                        ' Dividing by StackdMat is guarded by the > 0 test; when span f carries no
                        ' material, the positive moment starts at 0.
                        If h = f And StackdMat(OriginalSpanNo(XCount, h)) > 0 Then Conc3PositiveMoment = (ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))) ^ 2 / StackdMat(OriginalSpanNo(XCount, h)) / 2 + NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        If h = f And StackdMat(OriginalSpanNo(XCount, h)) = 0 Then Conc3PositiveMoment = 0
                        If h <> f Then
                            Conc3PositiveMoment = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                            If -NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) > Conc3PositiveMoment Then Conc3PositiveMoment = -NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        End If

                        Conc3LHSMoment = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component
                        Conc3LHSShear = ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component
                        AA = h 'Span end moment is at
                        BB = h 'Moment at LHS is at
                        CCSpan = h 'Moment at RHS is at
                        If h = f Then Conc3LHSLoad = StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component
                        If h = f Then Conc1ShearLoad2 = StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component
                        If h = f Then Conc2ShearLoad2 = StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component
                        If h = f - 1 Then Conc1ShearLoad1 = StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component
                        If h = f + 1 Then Conc2ShearLoad1 = StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component

                    Else

                        Conc1LHSShear = ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        Conc1RHSShear = ShearForceRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        If f > 1 Then Conc1LHSShear = Conc1LHSShear + ShearForceRHS(h, f - 1) * StackdMat(OriginalSpanNo(XCount, h))
                        If f < SpanInputCheck.SpansInBlock(XCount) Then Conc1RHSShear = Conc1RHSShear + ShearForceLHS(h, f + 1) * StackdMat(OriginalSpanNo(XCount, h))

                        'Change sign of neg moment for hogging
                        'Calc LHS neg mom to be increased
                        If Conc1LHSNegMom >= NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) Then
                            ' The tie and takeover rules match the Q search: a smaller left-end
                            ' hogging, or on a tie a larger shear or reaction, replaces the stored
                            ' case.
                            If Conc1LHSNegMom = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) And Math.Abs(Conc1Shear) - Math.Abs(ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))) < -0.000001 Then
                                Conc1Shear = ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component shear
                                AA = h 'Span end moment is at
                                If h = f Then Conc1ShearLoad2 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc1ShearLoad2 = 0
                                If h = f - 1 Then Conc1ShearLoad1 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc1ShearLoad1 = 0
                            End If

                            If Conc1LHSNegMom = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) And Math.Abs(Conc1Reac) - Math.Abs(Conc1LHSShear) < -0.000001 Then
                                Conc1Reac = Conc1LHSShear 'Store neg mom component shear
                                AA = h 'Span end moment is at
                                If h = f Then Conc1ShearLoad2 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc1ShearLoad2 = 0
                                If h = f - 1 Then Conc1ShearLoad1 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc1ShearLoad1 = 0
                            End If

                            If Not (Conc1LHSNegMom = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))) Then
                                Conc1Shear = ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                                Conc1Reac = Conc1LHSShear
                                AA = h 'Span end moment is at
                                If h = f Then Conc1ShearLoad2 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc1ShearLoad2 = 0
                                If h = f - 1 Then Conc1ShearLoad1 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc1ShearLoad1 = 0
                            End If

                            Conc1LHSNegMom = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component

                        End If

                        'Calc RHS neg mom to be increased
                        If Conc1RHSNegMom <= NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) Then
                            ' Right-end search: the larger value wins, with the same tie rules,
                            ' and BB records the span.
                            If Conc1RHSNegMom = NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) And Math.Abs(Conc2Shear) - Math.Abs(ShearForceRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))) < -0.000001 Then
                                Conc2Shear = ShearForceRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                                BB = h 'Moment at RHS is at
                                If h = f Then Conc2ShearLoad2 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc2ShearLoad2 = 0
                                If h = f + 1 Then Conc2ShearLoad1 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc2ShearLoad1 = 0
                            End If

                            If Conc1RHSNegMom = NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) And Math.Abs(Conc1Reac2) - Math.Abs(Conc1RHSShear) < -0.000001 Then
                                Conc1Reac2 = Conc1RHSShear
                                BB = h 'Moment at RHS is at
                                If h = f Then Conc2ShearLoad2 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc2ShearLoad2 = 0
                                If h = f + 1 Then Conc2ShearLoad1 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc2ShearLoad1 = 0
                            End If

                            If Not (Conc1RHSNegMom = NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))) Then
                                Conc2Shear = ShearForceRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                                Conc1Reac2 = Conc1RHSShear
                                BB = h 'Moment at RHS is at

                                If h = f Then Conc2ShearLoad2 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc2ShearLoad2 = 0
                                If h = f + 1 Then Conc2ShearLoad1 = StackdMat(OriginalSpanNo(XCount, h)) Else Conc2ShearLoad1 = 0
                            End If

                            Conc1RHSNegMom = NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component

                        End If

                        ' Positive moment of the single-span case, with the peak V metres from the
                        ' left support when span f itself carries material.
                        If h = f And StackdMat(OriginalSpanNo(XCount, h)) > 0 Then
                            PosMom = (ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))) ^ 2 / 2 / StackdMat(OriginalSpanNo(XCount, h)) + NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                            If PosMom < NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) Then PosMom = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                            If -NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) > PosMom Then PosMom = -NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        End If

                        If h = f And StackdMat(OriginalSpanNo(XCount, h)) = 0 Then
                            PosMom = 0
                        End If

                        If h <> f Then
                            PosMom = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                            If -NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) > PosMom Then PosMom = -NegativeMomentRHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                        End If

                        If PosMom > Conc3PositiveMoment Then
                            Conc3LHSMoment = NegativeMomentLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h))
                            Conc3LHSShear = ShearForceLHS(h, f) * StackdMat(OriginalSpanNo(XCount, h)) 'Store neg mom component
                            If h = f Then Conc3LHSLoad = StackdMat(OriginalSpanNo(XCount, h)) Else Conc3LHSLoad = 0
                            CCSpan = h
                            Conc3PositiveMoment = PosMom
                        End If
                    End If
                Next



                CC2 = Conc3LHSMoment
                CC3 = Conc3LHSShear
                CC4 = Conc3LHSLoad

                CC5 = Conc3PositiveMoment


                ' Second stage: adds other spans to the hogging cases, then finds the best single
                ' addition to the positive case, tracked in CC1 to CC5 as in the Q search.
                CC1 = 0
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)
                    If g <> AA Then
                        Conc1LHSShear = ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                        Conc1RHSShear = ShearForceRHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                        If f > 1 Then Conc1LHSShear = Conc1LHSShear + ShearForceRHS(g, f - 1) * StackdMat(OriginalSpanNo(XCount, g))
                        If f < SpanInputCheck.SpansInBlock(XCount) Then Conc1RHSShear = Conc1RHSShear + ShearForceLHS(g, f + 1) * StackdMat(OriginalSpanNo(XCount, g))
                        If Conc1LHSNegMom + NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) < Conc1LHSNegMom Then
                            Conc1LHSNegMom = Conc1LHSNegMom + NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                            Conc1Shear = Conc1Shear + ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                            Conc1Reac = Conc1Reac + Conc1LHSShear
                            If g = f Then Conc1ShearLoad2 = StackdMat(OriginalSpanNo(XCount, g))
                            If g = f - 1 Then Conc1ShearLoad1 = StackdMat(OriginalSpanNo(XCount, g))

                        Else
                            If Conc1LHSNegMom + NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) = Conc1LHSNegMom Then
                                If Math.Abs(Conc1Shear) - Math.Abs(Conc1Shear + ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))) < -0.000001 And Math.Sign(Conc1Shear) = Math.Sign(ShearForceLHS(g, f)) Then
                                    Conc1Shear = Conc1Shear + ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                                    If g = f Then Conc1ShearLoad2 = StackdMat(OriginalSpanNo(XCount, g))
                                    If g = f - 1 Then Conc1ShearLoad1 = StackdMat(OriginalSpanNo(XCount, g))

                                End If
                                If Math.Abs(Conc1Reac) - Math.Abs(Conc1Reac + Conc1LHSShear) < -0.000001 Then
                                    Conc1Reac = Conc1Reac + Conc1LHSShear
                                    If g = f Then Conc1ShearLoad2 = StackdMat(OriginalSpanNo(XCount, g))
                                    If g = f - 1 Then Conc1ShearLoad1 = StackdMat(OriginalSpanNo(XCount, g))

                                End If

                            End If

                        End If
                    End If
                    If g <> BB Then

                        Conc1LHSShear = ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                        Conc1RHSShear = ShearForceRHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                        If f > 1 Then Conc1LHSShear = Conc1LHSShear + ShearForceRHS(g, f - 1) * StackdMat(OriginalSpanNo(XCount, g))
                        If f < SpanInputCheck.SpansInBlock(XCount) Then Conc1RHSShear = Conc1RHSShear + ShearForceLHS(g, f + 1) * StackdMat(OriginalSpanNo(XCount, g))
                        If Conc1RHSNegMom + NegativeMomentRHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) > Conc1RHSNegMom Then
                            Conc1RHSNegMom = Conc1RHSNegMom + NegativeMomentRHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                            Conc2Shear = Conc2Shear + ShearForceRHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                            Conc1Reac2 = Conc1Reac2 + Conc1RHSShear
                            If g = f Then Conc2ShearLoad2 = StackdMat(OriginalSpanNo(XCount, g))
                            If g = f + 1 Then Conc2ShearLoad1 = StackdMat(OriginalSpanNo(XCount, g))

                        Else
                            If Conc1RHSNegMom + NegativeMomentRHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) = Conc1RHSNegMom Then
                                If Math.Abs(Conc2Shear) - Math.Abs(Conc2Shear + ShearForceRHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))) < -0.000001 And Math.Sign(Conc2Shear) = Math.Sign(ShearForceRHS(g, f)) Then
                                    Conc2Shear = Conc2Shear + ShearForceRHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                                    If g = f Then Conc2ShearLoad2 = StackdMat(OriginalSpanNo(XCount, g))
                                    If g = f + 1 Then Conc2ShearLoad1 = StackdMat(OriginalSpanNo(XCount, g))

                                End If
                                If Math.Abs(Conc1Reac2) - Math.Abs(Conc1Reac2 + Conc1RHSShear) < -0.000001 Then
                                    Conc1Reac2 = Conc1Reac2 + Conc1RHSShear
                                    If g = f Then Conc2ShearLoad2 = StackdMat(OriginalSpanNo(XCount, g))
                                    If g = f + 1 Then Conc2ShearLoad1 = StackdMat(OriginalSpanNo(XCount, g))

                                End If
                            End If

                        End If
                    End If

                    'Add the positive moment
                    If g <> CCSpan Then
                        ' Spans carrying no stacked material contribute no positive moment to this
                        ' search.
                        If StackdMat(OriginalSpanNo(XCount, g)) > 0 Then
                            If Conc3LHSLoad > 0 Then
                                y1pre = (ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear) / Conc3LHSLoad
                                If y1pre >= 0 And y1pre <= SpanInputCheck.BlockSpan(XCount, f) / 1000 Then
                                    PosMom = (ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear) ^ 2 / 2 / Conc3LHSLoad + (NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSMoment)
                                    C1 = NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSMoment
                                    C2 = ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear
                                    C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 - Conc3LHSLoad * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2 + C1
                                    If PosMom < C1 Then PosMom = C1
                                    If PosMom < C2 Then PosMom = C2
                                Else
                                    C1 = NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSMoment
                                    C2 = ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear
                                    C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 - Conc3LHSLoad * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2 + C1
                                    PosMom = C1
                                    If C2 > C1 Then PosMom = C2
                                End If

                            Else
                                C1 = NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSMoment
                                C2 = ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear
                                C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 + C1
                                ' When g is span f and the governing case had no load on f, adding
                                ' g puts StackdMat on f, so the right-end moment loses that load's
                                ' wL^2/2.
                                If f = g And Conc3LHSLoad = 0 Then C2 = C2 - StackdMat(OriginalSpanNo(XCount, g)) * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2
                                PosMom = C1
                                If C2 > C1 Then PosMom = C2
                            End If
                        Else 'Deflection not calculated
                            PosMom = 0
                        End If
                        If PosMom > Conc3PositiveMoment And PosMom > CC5 Then
                            CC1 = g 'Positive moment calc must be at g th concrete load
                            CC2 = Conc3LHSMoment + NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                            CC3 = Conc3LHSShear + ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                            If g = f Then CC4 = Conc3LHSLoad + StackdMat(OriginalSpanNo(XCount, g)) Else CC4 = Conc3LHSLoad
                            CC5 = PosMom
                        End If
                    End If

                Next
                Conc3LHSMoment = CC2
                Conc3LHSShear = CC3
                Conc3LHSLoad = CC4
                Conc3PositiveMoment = CC5
                ' Final stage: adds every further span that does not lower the positive moment,
                ' skipping the governing span and the first addition.
                For g = 1 To SpanInputCheck.SpansInBlock(XCount)

                    If g <> CCSpan And g <> CC1 Then
                        If StackdMat(OriginalSpanNo(XCount, g)) > 0 Then
                            If Conc3LHSLoad > 0 Then
                                y1pre = (ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear) / Conc3LHSLoad
                                If y1pre >= 0 And y1pre <= SpanInputCheck.BlockSpan(XCount, f) / 1000 Then
                                    PosMom = (ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear) ^ 2 / 2 / Conc3LHSLoad + (NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSMoment)
                                    C1 = NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSMoment
                                    C2 = ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear
                                    C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 - Conc3LHSLoad * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2 + C1
                                    If PosMom < C1 Then PosMom = C1
                                    If PosMom < C2 Then PosMom = C2
                                Else
                                    C1 = NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSMoment
                                    C2 = ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear
                                    C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 - Conc3LHSLoad * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2 + C1
                                    PosMom = C1
                                    If C2 > C1 Then PosMom = C2
                                End If

                            Else
                                C1 = NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSMoment
                                C2 = ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g)) + Conc3LHSShear
                                C2 = C2 * SpanInputCheck.BlockSpan(XCount, f) / 1000 + C1
                                If f = g And Conc3LHSLoad = 0 Then C2 = C2 - StackdMat(OriginalSpanNo(XCount, g)) * (SpanInputCheck.BlockSpan(XCount, f) / 1000) ^ 2 / 2
                                PosMom = C1
                                If C2 > C1 Then PosMom = C2
                            End If
                        Else 'Deflection not calculated
                            PosMom = 0
                        End If
                        If PosMom > Conc3PositiveMoment Then
                            Conc3LHSMoment = Conc3LHSMoment + NegativeMomentLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                            Conc3LHSShear = Conc3LHSShear + ShearForceLHS(g, f) * StackdMat(OriginalSpanNo(XCount, g))
                            If g = f Then Conc3LHSLoad = Conc3LHSLoad + StackdMat(OriginalSpanNo(XCount, g))
                            Conc3PositiveMoment = PosMom
                        End If
                    End If
                Next
                ' Copies the stacked material results for span f into the block result arrays.
                NegMomStackdMatLHS(XCount, f) = Conc1LHSNegMom
                NegMomStackdMatRHS(XCount, f) = Conc1RHSNegMom
                ShearStackdMatLHS(XCount, f) = Conc1Shear
                ShearStackdMatRHS(XCount, f) = Conc2Shear
                ReacStackdMatLHS(XCount, f) = Conc1Reac
                ReacStackdMatRHS(XCount, f) = Conc1Reac2
                LoadStackdMatLHSSpanNegMomLHS(XCount, f) = Conc1ShearLoad1
                LoadStackdMatSpanNegMomLHS(XCount, f) = Conc1ShearLoad2
                LoadStackdMatSpanNegMomRHS(XCount, f) = Conc2ShearLoad2
                LoadStackdMatRHSSpanNegMomRHS(XCount, f) = Conc2ShearLoad1
                NegMomLHSStackdMatPosMom(XCount, f) = Conc3LHSMoment
                ShearLHSStackdMatPosMom(XCount, f) = Conc3LHSShear
                LoadStackdMatPosMom(XCount, f) = Conc3LHSLoad
                PosMomStackdMat(XCount, f) = Conc3PositiveMoment
            Next
            ' Runs once per block, after every envelope of the block is complete and before the
            ' next block overwrites the shared working tables.
            Call DesignActions()
        Next

        ' A normal finish leaves here without entering the error handler.
        Exit Sub

' An error whose text is the cancel message ends the method quietly. Any other error is shown to
' the user, followed by advice to seek help and an automatic SaveProject, so the project data is
' written out before the method ends.
ErrHandler:
        'Error handling for subroutine
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        SaveProject()
    End Sub


End Module
