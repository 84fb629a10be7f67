Option Strict Off
Option Explicit On

Partial Module CompositeCalculations

    '------------------------------------------------------------------------------------
    '   Declare Variables for Turning Bending - IN RESPECTIVE ORDER USED IN CODE
    '------------------------------------------------------------------------------------

    '-----------------------------------------------------------------------------------------------------------------------
    '--------------------------------------FROM TO DETERMINE MAX BENDING-------------------------------------------------
    '-----------------------------------------------------------------------------------------------------------------------
    Public Sub MaxBMShear()
        ' --------Redundant Variables
        Dim MaxLoad(10) As Double
        Dim MinLoad(10) As Double
        Dim LoadList(10) As Double
        Dim SumMaxShearLHS(10, 10) As Double
        Dim SumMaxShearRHS(10, 10) As Double
        Dim MaxEffectiveLoadList(11) As Double
        Dim MinEffectiveLoadList(11) As Double
        Dim EffectiveLoadListLHS(11) As Double
        Dim EffectiveLoadListRHS(11) As Double
        '----------------------

        On Error GoTo MaxBMSHEARERR
        ' This is the first row of the upper scan: 2 after seeding, 1 otherwise.
        Dim StartSpan As Short
        ' Columns n - 1 and n + 1 are read only for spans that have a neighbour on that side.
        For n = 1 To NoofSpans
            If StartMoving = True Then
                'When the start condition doesnt have a point load, such as LHS span1, the maximum values and loads get
                'set to their constant load values.

                '-----------------------------------------------------------------------------------------------------------------------
                If Not PointLoadExists Or TryBendingShear = 1 Then   '1 = NEEDED TO TRY MAX BENDING, 2 = TRY Shear
                    '-----------------------------------------------------------------------------------------------------------------------
                    'ORIGINAL CODE TO INIT ELEMENTS
                    '-----------------------------------------------------------------------------------------------------------------------

                    ' INITIALISE THE SLAB NEGATIVE MOMENT AT LHS
                    MaxSlabNegMomLHS(n) = NegMomSlabLHS(1, n)
                    ' Updates need a strictly better value, so row 1 keeps any tie against later
                    ' rows, except for the short-term shear tie-break.
                    MaxSlabNegMomRHS(n) = NegMomSlabRHS(1, n)
                    MaxSlabNegMomShortTermLHS(n) = ShortTermNegMomLHS(1, n)
                    MaxSlabNegMomShortTermRHS(n) = ShortTermNegMomRHS(1, n)
                    LoadCaseShortTermLHS(n) = 1
                    LoadCaseShortTermRHS(n) = 1
                    MaxSlabShearShortTermLHS(n) = ShortTermShearLHS(1, n)
                    MaxSlabShearShortTermRHS(n) = ShortTermShearRHS(1, n)
                    ' Short-term 1 values are seeded and scanned only under this combination.
                    ' Otherwise those arrays keep their earlier contents.
                    If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
                        MaxSlabNegMomShortTerm1LHS(n) = ShortTerm1NegMomLHS(1, n)
                        MaxSlabNegMomShortTerm1RHS(n) = ShortTerm1NegMomRHS(1, n)
                        LoadCaseShortTerm1LHS(n) = 1
                        LoadCaseShortTerm1RHS(n) = 1
                        MaxSlabShearShortTerm1LHS(n) = ShortTerm1ShearLHS(1, n)
                        MaxSlabShearShortTerm1RHS(n) = ShortTerm1ShearRHS(1, n)
                    End If

                    ' NEG MOMENT LTERM LOADS
                    LoadLHSSpanNegMomLHS(n) = 0
                    ' Span 1 has no span to its left, so its left-span load is 0.
                    LoadSpanNegMomLHS(n) = SlabLoad(1, n)
                    ' 1 marks the seed as governing until a lower-block row beats it.
                    MaxDeadLdFacNegMomLHS(n) = 1

                    LoadSpanNegMomRHS(n) = SlabLoad(1, n)
                    MaxDeadLdFacNegMomRHS(n) = 1
                    If NoofSpans > 1 And n < NoofSpans Then
                        LoadRHSSpanNegMomRHS(n) = SlabLoad(1, n + 1)
                    Else
                        If n < NoofSpans Then LoadRHSSpanNegMomRHS(n) = SlabLoad(1, n + 1)
                    End If

                    LoadCaseShortTermLHS(n) = 1
                    LoadCaseShortTermRHS(n) = 1
                    If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
                        LoadCaseShortTerm1LHS(n) = 1
                        LoadCaseShortTerm1RHS(n) = 1
                    End If

                End If

                '-----------------------------------------------------------------------------------------------------------------------
                If Not PointLoadExists Or TryBendingShear = 2 Then    '1 = NEEDED TO TRY MAX BENDING, 2 = TRY Shear
                    '-----------------------------------------------------------------------------------------------------------------------
                    'ORIGINAL CODE TO INIT ELEMENTS
                    '-----------------------------------------------------------------------------------------------------------------------
                    MaxSlabShearLHS(n) = ShearSlabLHS(1, n)
                    MaxSlabShearRHS(n) = ShearSlabRHS(1, n)

                    ' The minimum shear starts equal to the row 1 shear. Only its value is
                    ' tracked, not the loads that cause it.
                    MinSlabShearLHS(n) = ShearSlabLHS(1, n)
                    MinSlabShearRHS(n) = ShearSlabRHS(1, n)

                    LoadLHSSpanShearLHS(n) = 0
                    LoadSpanShearLHS(n) = SlabLoad(1, n)

                    LoadSpanShearRHS(n) = SlabLoad(1, n)
                    If NoofSpans > 1 And n < NoofSpans Then
                        LoadRHSSpanShearRHS(n) = 1      'TO MAKE IT VISIBLE AS A CHECK
                    Else
                        If n < NoofSpans Then LoadRHSSpanShearRHS(n) = SlabLoad(1, n + 1)
                    End If
                End If
                ' Row 1 already holds the seed, so the upper scan runs rows 2 to NoofSpans + 2.
                ' With NoofSpans = 3 that is rows 2 to 5.
                StartSpan = 2
            Else
                ' Without seeding, rows 1 to NoofSpans + 2 compete against the values held from
                ' before this call, not against row 1.
                StartSpan = 1
            End If

            '-----------------------------------------------------------------------------------------------------------------------
            '-----------------------------------------------------------------------------------------------------------------------
            'FROM TOP
            For TRY_Renamed = StartSpan To 3 + NoofSpans - 1

                '-----------------------------------------------------------------------------------------------------------------------
                If Not PointLoadExists Or TryBendingShear = 1 Then   '1 = NEEDED TO TRY MAX BENDING, 2 = TRY Shear
                    '-----------------------------------------------------------------------------------------------------------------------
                    'A. Constant Load Condition
                    '-----------------------------------------------------------------------------------------------------------------------

                    '-----------------------------------------------------------------------------------------------------------------------
                    'A.1.	NEG MOMENT AT LHS SPAN START if = CONST then includes LHS and RHS
                    '-----------------------------------------------------------------------------------------------------------------------
                    '       IF MY REPLACEMENT MOMENT BECOMES BIGGER THEN UPDATE THE MOMENT
                    If MaxSlabNegMomLHS(n) > NegMomSlabLHS(TRY_Renamed, n) Then
                        ' The LHS keeps the lowest moment (the test is >), while the RHS below
                        ' keeps the highest (the test is <).
                        MaxSlabNegMomLHS(n) = NegMomSlabLHS(TRY_Renamed, n)
                        MaxDeadLdFacNegMomLHS(n) = 1

                        ' Both loads come from the same row as the new extreme, so together they
                        ' stay the load pattern that produces it.
                        If n > 1 Then LoadLHSSpanNegMomLHS(n) = SlabLoad(TRY_Renamed, n - 1) Else LoadLHSSpanNegMomLHS(n) = 0

                        LoadSpanNegMomLHS(n) = SlabLoad(TRY_Renamed, n)

                    End If ' End of A NEGMOMSLABLHS < ---------------------------------------------------

                    '-----------------------------------------------------------------------------------------------------------------
                    'A.2  NEG MOMENT AT RHS of SPAN     if = CONST then includes LHS and RHS
                    '-----------------------------------------------------------------------------------------------------------------
                    If MaxSlabNegMomRHS(n) < NegMomSlabRHS(TRY_Renamed, n) Then

                        'IF this try moment is the largest moment then assign the RHS negative slab moment to max 
                        'value
                        MaxSlabNegMomRHS(n) = NegMomSlabRHS(TRY_Renamed, n)
                        MaxDeadLdFacNegMomRHS(n) = 1

                        ' The last span has no right neighbour, so its right-span load is 0.
                        If n < NoofSpans Then LoadRHSSpanNegMomRHS(n) = SlabLoad(TRY_Renamed, n + 1) Else LoadRHSSpanNegMomRHS(n) = 0

                        LoadSpanNegMomRHS(n) = SlabLoad(TRY_Renamed, n)

                    End If ' End of A NEGMOMSLABRHS < ---------------------------------------------------

                    '-----------------------------------------------------------------------------------------------------------------------
                    'A.3   NEG MOMENT AT LHS SPAN TERM START 
                    '-----------------------------------------------------------------------------------------------------------------------
                    '       IF MY REPLACEMENT MOMENT BECOMES BIGGER THEN UPDATE THE MOMENT
                    If MaxSlabNegMomShortTermLHS(n) > ShortTermNegMomLHS(TRY_Renamed, n) Then
                        ' This is the shear from the row that governs the moment, not the largest
                        ' shear. MaxSlabShearLHS is tracked separately.
                        MaxSlabNegMomShortTermLHS(n) = ShortTermNegMomLHS(TRY_Renamed, n)
                        MaxSlabShearShortTermLHS(n) = ShortTermShearLHS(TRY_Renamed, n)
                        ' This records the row number itself as the governing short-term load
                        ' case.
                        LoadCaseShortTermLHS(n) = TRY_Renamed

                    Else
                        ' On an exact tie in moment the row with the larger shear wins, so the
                        ' recorded case is the worse of the two.
                        If MaxSlabNegMomShortTermLHS(n) = ShortTermNegMomLHS(TRY_Renamed, n) And _
                        MaxSlabShearShortTermLHS(n) < ShortTermShearLHS(TRY_Renamed, n) Then
                            MaxSlabNegMomShortTermLHS(n) = ShortTermNegMomLHS(TRY_Renamed, n)
                            MaxSlabShearShortTermLHS(n) = ShortTermShearLHS(TRY_Renamed, n)
                            LoadCaseShortTermLHS(n) = TRY_Renamed
                        End If

                    End If ' End of A SHORTTERMNEGMOMLHS < ---------------------------------------------------

                    '-----------------------------------------------------------------------------------------------------------------------
                    'A.4   NEG MOMENT AT RHS SPAN TERM START 
                    '------------------------------------------------------------------------------------------------------------------------
                    '       IF MY REPLACEMENT MOMENT BECOMES BIGGER THEN UPDATE THE MOMENT
                    If MaxSlabNegMomShortTermRHS(n) < ShortTermNegMomRHS(TRY_Renamed, n) Then
                        MaxSlabNegMomShortTermRHS(n) = ShortTermNegMomRHS(TRY_Renamed, n)
                        MaxSlabShearShortTermRHS(n) = ShortTermShearRHS(TRY_Renamed, n)
                        LoadCaseShortTermRHS(n) = TRY_Renamed
                    Else
                        If MaxSlabNegMomShortTermRHS(n) = ShortTermNegMomRHS(TRY_Renamed, n) And _
                        MaxSlabShearShortTermRHS(n) < ShortTermShearRHS(TRY_Renamed, n) Then
                            MaxSlabNegMomShortTermRHS(n) = ShortTermNegMomRHS(TRY_Renamed, n)
                            MaxSlabShearShortTermRHS(n) = ShortTermShearRHS(TRY_Renamed, n)
                            LoadCaseShortTermRHS(n) = TRY_Renamed
                        End If

                    End If ' End of A SHORTTERMNEGMOMRHS < ---------------------------------------------------

                    If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
                        '-----------------------------------------------------------------------------------------------------------------------
                        'A.5   NEG MOMENT AT LHS SPAN TERM START  Session 1
                        '-----------------------------------------------------------------------------------------------------------------------
                        '       IF MY REPLACEMENT MOMENT BECOMES BIGGER THEN UPDATE THE MOMENT

                        If MaxSlabNegMomShortTerm1LHS(n) > ShortTerm1NegMomLHS(TRY_Renamed, n) Then
                            ' Unlike A.3 and A.4 there is no tie-break on shear here, so among
                            ' equal moments the earliest row is kept.
                            MaxSlabNegMomShortTerm1LHS(n) = ShortTerm1NegMomLHS(TRY_Renamed, n)
                            MaxSlabShearShortTerm1LHS(n) = ShortTerm1ShearLHS(TRY_Renamed, n)
                            LoadCaseShortTerm1LHS(n) = TRY_Renamed

                        End If
                        '-----------------------------------------------------------------------------------------------------------------------
                        'A.6   NEG MOMENT AT RHS SPAN TERM START  Session 1
                        '------------------------------------------------------------------------------------------------------------------
                        '       IF MY REPLACEMENT MOMENT BECOMES BIGGER THEN UPDATE THE MOMENT
                        If MaxSlabNegMomShortTerm1RHS(n) < ShortTerm1NegMomRHS(TRY_Renamed, n) Then
                            MaxSlabNegMomShortTerm1RHS(n) = ShortTerm1NegMomRHS(TRY_Renamed, n)
                            MaxSlabShearShortTerm1RHS(n) = ShortTerm1ShearRHS(TRY_Renamed, n)
                            LoadCaseShortTerm1RHS(n) = TRY_Renamed

                        End If
                    End If
                End If ' End of NOT POINTLOADEXIST NEG BM CHECK ----------------------------------------

                '-----------------------------------------------------------------------------------------------------------------------
                If Not PointLoadExists Or TryBendingShear = 2 Then   '1 = NEEDED TO TRY MAX BENDING, 2 = TRY Shear
                    '-----------------------------------------------------------------------------------------------------------------------
                    'C. LHS SHEAR BIT
                    '-----------------------------------------------------------------------------------------------------------------------
                    If MaxSlabShearLHS(n) < ShearSlabLHS(TRY_Renamed, n) Then
                        MaxSlabShearLHS(n) = ShearSlabLHS(TRY_Renamed, n)
                        If n > 1 Then
                            LoadLHSSpanShearLHS(n) = SlabLoad(TRY_Renamed, n - 1)
                        Else : LoadLHSSpanShearLHS(n) = 0
                        End If
                        LoadSpanShearLHS(n) = SlabLoad(TRY_Renamed, n)
                    End If

                    '-----------------------------------------------------------------------------------------------------------------------
                    'D. RHS SHEAR BIT
                    '-----------------------------------------------------------------------------------------------------------------------
                    If MaxSlabShearRHS(n) < ShearSlabRHS(TRY_Renamed, n) Then
                        MaxSlabShearRHS(n) = ShearSlabRHS(TRY_Renamed, n)

                        If n < NoofSpans Then
                            LoadRHSSpanShearRHS(n) = SlabLoad(TRY_Renamed, n + 1)
                        Else : LoadRHSSpanShearRHS(n) = 0
                        End If

                        LoadSpanShearRHS(n) = SlabLoad(TRY_Renamed, n)
                    End If

                    '---------------------------------------------------------------------------------------------------------------------------------
                    'E. Minimum Slab Shear Values

                    If MinSlabShearLHS(n) > ShearSlabLHS(TRY_Renamed, n) Then
                        ' Only the value is recorded here; the load arrays keep the loads of the
                        ' maximum shear.
                        MinSlabShearLHS(n) = ShearSlabLHS(TRY_Renamed, n)
                    End If
                    If MinSlabShearRHS(n) > ShearSlabRHS(TRY_Renamed, n) Then
                        MinSlabShearRHS(n) = ShearSlabRHS(TRY_Renamed, n)
                    End If
                    '---------------------------------------------------------------------------------------------------------------------------------
                End If ' -----------------------------TRUE IF NOT POINT LOAD OR CHECKING  SHEAR AND BENDING TRY = 2
            Next
            '--------------------------------------BOTTOM HALF -----------------------------------------------------------------

            'LOADS FROM THE RHS
            '-----------------------------------------------------------------------------------------------------------------------
            For TRY_Renamed = (3 + NoofSpans + 2) To (3 + NoofSpans + 1 + 3 + NoofSpans - 1)

                '-----------------------------------------------------------------------------------------------------------------------
                If Not PointLoadExists Or TryBendingShear = 1 Then   '1 = NEEDED TO TRY MAX BENDING, 2 = TRY Shear
                    '--------------------------------------------------------------------------------------------------------------------
                    '   NEG BENDING BOTTOM HALF OF FALLOFF CHARTS  MAX DEAD LOAD = 0

                    '-----------------------------------------------------------------------------------------------------------------------
                    'A.1.	NEG MOMENT AT LHS SPAN LOAD UPWARDS
                    '-----------------------------------------------------------------------------------------------------------------------
                    If MaxSlabNegMomLHS(n) > NegMomSlabLHS(TRY_Renamed, n) Then

                        ' Rows here run from NoofSpans + 5 to 2 * NoofSpans + 6. With NoofSpans =
                        ' 3 that is rows 8 to 12, so rows 6 and 7 are never read. The short-term
                        ' and short-term 1 arrays are not scanned in this block, so these rows
                        ' never change them.
                        MaxSlabNegMomLHS(n) = NegMomSlabLHS(TRY_Renamed, n)
                        ' 0 flags a lower-block row as the governing case for the LHS moment.
                        MaxDeadLdFacNegMomLHS(n) = 0

                        If n > 1 Then LoadLHSSpanNegMomLHS(n) = SlabLoad(TRY_Renamed, n - 1) Else LoadLHSSpanNegMomLHS(n) = 0

                        LoadSpanNegMomLHS(n) = SlabLoad(TRY_Renamed, n)

                    End If

                    '-----------------------------------------------------------------------------------------------------------------------
                    'A.2.	NEG MOMENT AT RHS SPAN LOAD UPWARDS
                    '-----------------------------------------------------------------------------------------------------------------------
                    If MaxSlabNegMomRHS(n) < NegMomSlabRHS(TRY_Renamed, n) Then

                        'IF this try moment is the largest moment then assign the RHS negative slab moment to max 
                        'value
                        MaxSlabNegMomRHS(n) = NegMomSlabRHS(TRY_Renamed, n)
                        MaxDeadLdFacNegMomRHS(n) = 0

                        If n < NoofSpans Then LoadRHSSpanNegMomRHS(n) = SlabLoad(TRY_Renamed, n + 1) Else LoadRHSSpanNegMomRHS(n) = 0

                        LoadSpanNegMomRHS(n) = SlabLoad(TRY_Renamed, n)

                    End If ' End of A NEGMOMSLABRHS < ---------------------------------------------------
                End If 'TRUE IF NOT POINT LOAD OR BENDING TRY=1

                '-----------------------------------------------------------------------------------------------------------------------
                If Not PointLoadExists Or TryBendingShear = 2 Then   '1 = NEEDED TO TRY MAX BENDING, 2 = TRY Shear

                    '-----------------------------------------------------------------------------------------------------------------------
                    'C, D, E. SLAB SHEAR BIT - RHS AND LHS , MINIMUM LHS AND RHS SHEAR
                    '-----------------------------------------------------------------------------------------------------------------------
                    'C. LHS SHEAR BIT
                    If MaxSlabShearLHS(n) < ShearSlabLHS(TRY_Renamed, n) Then
                        MaxSlabShearLHS(n) = ShearSlabLHS(TRY_Renamed, n)
                        If n > 1 Then
                            LoadLHSSpanShearLHS(n) = SlabLoad(TRY_Renamed, n - 1)
                        Else : LoadLHSSpanShearLHS(n) = 0
                        End If

                        LoadSpanShearLHS(n) = SlabLoad(TRY_Renamed, n)

                    End If

                    '-----------------------------------------------------------------------------------------------------------------------
                    'D. RHS SHEAR BIT
                    '-----------------------------------------------------------------------------------------------------------------------
                    If MaxSlabShearRHS(n) < ShearSlabRHS(TRY_Renamed, n) Then
                        MaxSlabShearRHS(n) = ShearSlabRHS(TRY_Renamed, n)

                        If n < NoofSpans Then
                            LoadRHSSpanShearRHS(n) = SlabLoad(TRY_Renamed, n + 1)
                        Else
                            LoadRHSSpanShearRHS(n) = 0
                        End If

                        LoadSpanShearRHS(n) = SlabLoad(TRY_Renamed, n)
                    End If


                    '---------------------------------------------------------------------------------------------------------------------------------
                    'E. Minimum Slab Shear Values

                    If MinSlabShearLHS(n) > ShearSlabLHS(TRY_Renamed, n) Then
                        MinSlabShearLHS(n) = ShearSlabLHS(TRY_Renamed, n)
                    End If
                    If MinSlabShearRHS(n) > ShearSlabRHS(TRY_Renamed, n) Then
                        MinSlabShearRHS(n) = ShearSlabRHS(TRY_Renamed, n)
                    End If
                End If 'TRUE IF NOT POINT LOAD OR SHEAR TRY=2

            Next TRY_Renamed 'END OF LINES FOR NEG AND SHEAR
            '---------------------------------------------------------------


        Next n 'END OF SPAN  SPANS

        '---------------------------------------------------------------
        'Calculate Design Value
        MAXDesignValue()

    ' This keeps the normal path from falling into the error handler.
    Exit Sub
MaxBMSHEARERR:
        ' This matches the error's message text, so a cancel ends the routine quietly without
        ' saving. It also catches a cancel raised inside MAXDesignValue when that routine does not
        ' handle the error itself.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        ' Any other error abandons the remaining spans and the design-value step. The project is
        ' then saved after both messages.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
End Module
