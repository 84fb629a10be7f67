' Builds, for each slab span, an envelope of design moments by scanning analysed load cases held
' in arrays indexed by case number and span. For every span it keeps the largest and smallest
' ultimate positive moment and the largest and smallest short-term positive moment. It also keeps
' the largest-magnitude midspan moment and, under the amended AS rules with crack control, a
' second short-term pair. Each maximum carries the load, shears and end moments of the case that
' produced it. Three groups of case numbers are merged in a fixed order into module-level arrays,
' and MomentRE is called after the scan whether or not the scan ran.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.ControlChars
Partial Module CompositeCalculations


    ''' <summary>
    ''' TRY_Renamed and n are module variables, not locals, so their current values are visible to
    ''' the Save...Position routines, which are called without arguments.
    ''' </summary>
    Sub FindDesMomentShearForEachSlab()
        ' Any run-time error jumps to ErrHandler, skipping the rest of the scan and the MomentRE
        ' call.
        On Error GoTo ErrHandler


        ' The scan runs only when there is no point load or when TryBendingShear is 1; otherwise
        ' the envelope arrays are left as they are and only MomentRE runs.
        If PointLoadExists = False Or TryBendingShear = 1 Then

            ' First group covers cases 1 to NoofSpans + 2, for example 1 to 5 for three spans, and
            ' each case visits every span.
            For TRY_Renamed = 1 To 3 + NoofSpans - 1 Step 1
                For n = 1 To NoofSpans Step 1
                    ' When StartMoving is True, case 1 seeds every tracker for span n, so later
                    ' comparisons start from a real case. When it is False, case 1 goes through
                    ' the Else branch and is merged into whatever the arrays already hold.
                    If TRY_Renamed = 1 And StartMoving = True Then
                        MaxSlabPosMom(n) = PosMomSlab(TRY_Renamed, n)
                        MinSlabPosMom(n) = PosMomSlab(TRY_Renamed, n)
                        MaxLoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        ShearSlabLHSPosMom(n) = ShearSlabLHS(TRY_Renamed, n)
                        ShearSlabRHSPosMom(n) = ShearSlabRHS(TRY_Renamed, n)
                        NegMomLHSPosMom(n) = NegMomSlabLHS(TRY_Renamed, n)
                        NegMomRHSPosMom(n) = NegMomSlabRHS(TRY_Renamed, n)

                        ' Called right after the maximum is replaced, so the recorded position
                        ' belongs to the same case as the copied moment and shears.
                        Call SavePosMomMaxPointPosition()
                        DeadLdFacMaxPosMom(n) = 1
                        MaxSlabPosMomShortTerm(n) = ShortTermPosMom(TRY_Renamed, n)
                        MinSlabPosMomShortTerm(n) = MinShortTermPosMom(TRY_Renamed, n)
                        MaxSlabPosMomShortTermNegMomLHS(n) = ShortTermNegMomLHS(TRY_Renamed, n)
                        MaxSlabPosMomShortTermShearLHS(n) = ShortTermShearLHS(TRY_Renamed, n)
                        MaxMaxShortTermLiveLoad(n) = ShortTermLiveLoad(TRY_Renamed, n)
                        Call SavePosMomMaxShortPointPosition()
                        ' The second short-term set is seeded and updated only under the amended
                        ' AS standard with FlexCrackControl = 1; otherwise those arrays are not
                        ' touched here.
                        If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
                            MaxSlabPosMomShortTerm1(n) = ShortTerm1PosMom(TRY_Renamed, n)
                            MinSlabPosMomShortTerm1(n) = MinShortTerm1PosMom(TRY_Renamed, n)
                            MaxShortTerm1LiveLoad(n) = ShortTerm1LiveLoad(TRY_Renamed, n)
                        End If
                        If DesignStandard = "AS" Then
                            PosMomPostn(n) = ShortTermPosMomPostn(TRY_Renamed, n)
                            MidspanMoment(n) = ShortTermMidspanMoment(TRY_Renamed, n)
                            ' MidspanMomkcs starts equal to the seeded midspan moment and is later
                            ' replaced only by values of larger magnitude.
                            MidspanMomkcs(n) = MidspanMoment(n)
                        End If
                    Else

                        ' Strict less-than means a tie keeps the earlier case. The load, shears
                        ' and end moments copied alongside always come from the single case that
                        ' set the maximum, not from separate maxima.
                        If MaxSlabPosMom(n) < PosMomSlab(TRY_Renamed, n) Then
                            MaxSlabPosMom(n) = PosMomSlab(TRY_Renamed, n)
                            MaxLoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                            ShearSlabLHSPosMom(n) = ShearSlabLHS(TRY_Renamed, n)
                            ShearSlabRHSPosMom(n) = ShearSlabRHS(TRY_Renamed, n)
                            NegMomLHSPosMom(n) = NegMomSlabLHS(TRY_Renamed, n)
                            NegMomRHSPosMom(n) = NegMomSlabRHS(TRY_Renamed, n)
                            DeadLdFacMaxPosMom(n) = 1
                            Call SavePosMomMaxPointPosition()
                        End If

                        ' The minimum is tracked on its own, with no companion shears or moments
                        ' stored beside it.
                        If MinSlabPosMom(n) > PosMomSlab(TRY_Renamed, n) Then
                            MinSlabPosMom(n) = PosMomSlab(TRY_Renamed, n)
                            DeadLdFacMinPosMom(n) = 1
                        End If

                        ' The short-term maximum carries its own live load, left shear, left
                        ' negative moment and midspan moment from the same case; PosMomPostn
                        ' follows it only for AS.
                        If MaxSlabPosMomShortTerm(n) < ShortTermPosMom(TRY_Renamed, n) Then
                            MaxSlabPosMomShortTerm(n) = ShortTermPosMom(TRY_Renamed, n)
                            MaxMaxShortTermLiveLoad(n) = ShortTermLiveLoad(TRY_Renamed, n)
                            MaxSlabPosMomShortTermShearLHS(n) = ShortTermShearLHS(TRY_Renamed, n)
                            MaxSlabPosMomShortTermNegMomLHS(n) = ShortTermNegMomLHS(TRY_Renamed, n)
                            MidspanMoment(n) = ShortTermMidspanMoment(TRY_Renamed, n)
                            If DesignStandard = "AS" Then
                                PosMomPostn(n) = ShortTermPosMomPostn(TRY_Renamed, n)
                            End If
                            Call SavePosMomMaxShortPointPosition()
                        End If
                        If MinSlabPosMomShortTerm(n) > MinShortTermPosMom(TRY_Renamed, n) Then
                            MinSlabPosMomShortTerm(n) = MinShortTermPosMom(TRY_Renamed, n)
                        End If
                        ' Compared by absolute value but stored with its sign. For example, -30
                        ' replaces 20, and 25 would not then replace -30.
                        If Math.Abs(MidspanMomkcs(n)) < Math.Abs(ShortTermMidspanMoment(TRY_Renamed, n)) Then
                            MidspanMomkcs(n) = ShortTermMidspanMoment(TRY_Renamed, n)
                        End If
                        If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
                            If MaxSlabPosMomShortTerm1(n) < ShortTerm1PosMom(TRY_Renamed, n) Then
                                MaxSlabPosMomShortTerm1(n) = ShortTerm1PosMom(TRY_Renamed, n)
                                MaxShortTerm1LiveLoad(n) = ShortTerm1LiveLoad(TRY_Renamed, n)
                            End If
                            If MinSlabPosMomShortTerm1(n) > MinShortTerm1PosMom(TRY_Renamed, n) Then
                                MinSlabPosMomShortTerm1(n) = MinShortTerm1PosMom(TRY_Renamed, n)
                            End If
                        End If
                    End If
                Next n
            Next TRY_Renamed
            ' Second group is a single case, number 2 * NoofSpans + 11 (17 for three spans),
            ' merged with the same rules as the non-seeding branch above.
            For TRY_Renamed = 2 * NoofSpans + 11 To 2 * NoofSpans + 11 Step 1
                For n = 1 To NoofSpans Step 1
                    If MaxSlabPosMom(n) < PosMomSlab(TRY_Renamed, n) Then
                        MaxSlabPosMom(n) = PosMomSlab(TRY_Renamed, n)
                        MaxLoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        ShearSlabLHSPosMom(n) = ShearSlabLHS(TRY_Renamed, n)
                        ShearSlabRHSPosMom(n) = ShearSlabRHS(TRY_Renamed, n)
                        NegMomLHSPosMom(n) = NegMomSlabLHS(TRY_Renamed, n)
                        NegMomRHSPosMom(n) = NegMomSlabRHS(TRY_Renamed, n)
                        DeadLdFacMaxPosMom(n) = 1
                        Call SavePosMomMaxPointPosition()
                    End If

                    If MinSlabPosMom(n) > PosMomSlab(TRY_Renamed, n) Then
                        MinSlabPosMom(n) = PosMomSlab(TRY_Renamed, n)
                        DeadLdFacMinPosMom(n) = 1
                    End If

                    If MaxSlabPosMomShortTerm(n) < ShortTermPosMom(TRY_Renamed, n) Then
                        MaxSlabPosMomShortTerm(n) = ShortTermPosMom(TRY_Renamed, n)
                        MaxMaxShortTermLiveLoad(n) = ShortTermLiveLoad(TRY_Renamed, n)
                        MaxSlabPosMomShortTermShearLHS(n) = ShortTermShearLHS(TRY_Renamed, n)
                        MaxSlabPosMomShortTermNegMomLHS(n) = ShortTermNegMomLHS(TRY_Renamed, n)
                        MidspanMoment(n) = ShortTermMidspanMoment(TRY_Renamed, n)
                        If DesignStandard = "AS" Then
                            PosMomPostn(n) = ShortTermPosMomPostn(TRY_Renamed, n)
                        End If
                        Call SavePosMomMaxShortPointPosition()
                    End If
                    If MinSlabPosMomShortTerm(n) > MinShortTermPosMom(TRY_Renamed, n) Then
                        MinSlabPosMomShortTerm(n) = MinShortTermPosMom(TRY_Renamed, n)
                    End If
                    If Math.Abs(MidspanMomkcs(n)) < Math.Abs(ShortTermMidspanMoment(TRY_Renamed, n)) Then
                        MidspanMomkcs(n) = ShortTermMidspanMoment(TRY_Renamed, n)
                    End If
                    If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
                        If MaxSlabPosMomShortTerm1(n) < ShortTerm1PosMom(TRY_Renamed, n) Then
                            MaxSlabPosMomShortTerm1(n) = ShortTerm1PosMom(TRY_Renamed, n)
                            MaxShortTerm1LiveLoad(n) = ShortTerm1LiveLoad(TRY_Renamed, n)
                        End If
                        If MinSlabPosMomShortTerm1(n) > MinShortTerm1PosMom(TRY_Renamed, n) Then
                            MinSlabPosMomShortTerm1(n) = MinShortTerm1PosMom(TRY_Renamed, n)
                        End If
                    End If
                Next n

            Next TRY_Renamed
            ' Third group runs from NoofSpans + 5 to 2 * NoofSpans + 6, for example 8 to 12 for
            ' three spans. Only the ultimate positive moment envelope is updated here; the
            ' short-term and midspan trackers do not see these cases.
            For TRY_Renamed = 3 + NoofSpans + 2 To 3 + NoofSpans + 1 + 3 + NoofSpans - 1 Step 1
                For n = 1 To NoofSpans Step 1
                    If MaxSlabPosMom(n) < PosMomSlab(TRY_Renamed, n) Then
                        MaxSlabPosMom(n) = PosMomSlab(TRY_Renamed, n)
                        MaxLoadSpanPosMom(n) = SlabLoad(TRY_Renamed, n)
                        ShearSlabLHSPosMom(n) = ShearSlabLHS(TRY_Renamed, n)
                        ShearSlabRHSPosMom(n) = ShearSlabRHS(TRY_Renamed, n)
                        NegMomLHSPosMom(n) = NegMomSlabLHS(TRY_Renamed, n)
                        NegMomRHSPosMom(n) = NegMomSlabRHS(TRY_Renamed, n)
                        ' A maximum taken from this group sets DeadLdFacMaxPosMom to 0, while the
                        ' other groups set 1, so the flag shows which group supplied the stored
                        ' maximum. The minimum flag is set to 1 in every group.
                        DeadLdFacMaxPosMom(n) = 0
                        Call SavePosMomMaxPointPosition()
                    End If

                    If MinSlabPosMom(n) > PosMomSlab(TRY_Renamed, n) Then
                        MinSlabPosMom(n) = PosMomSlab(TRY_Renamed, n)
                        DeadLdFacMinPosMom(n) = 1
                    End If

                Next n
            Next TRY_Renamed
        End If
        'This code is for the case with a point load within the slab span. Otherwise it is skipped
        Call MomentRE()
        ' Leaves before the handler label so a normal run does not fall into the error code.
        Exit Sub
ErrHandler:
        ' An error whose text matches the cancel message ends the routine quietly; the test
        ' compares the exact string returned by ErrorToString.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            ' Any other error is shown in two message boxes and the project is saved before the
            ' routine ends; MomentRE is not called on this path.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub

End Module
