' Checks one support n of span set xcount against four limits: negative moment, support reaction,
' combined moment and reaction, and combined moment and shear. Each check compares a demand
' already stored in module arrays (NegMomLHS2b, ReactionLHS2b, ShearLHS2b, ShearRHS2b) with a
' factored capacity. It colours the matching form text boxes black and regular on a pass or red
' and bold on a failure, and writes both values rounded to two decimals. A failure sets
' SupportOK(n) to 0 and appends tags to FmwkFail for this support and the one before it. Quantity,
' Allowable, PhiIntEndCont, REndCap and RIntCap are shared module fields overwritten step by step,
' so the order of the checks matters. Runtime errors go to a handler that may retry, report or
' save the project.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module FormworkCalculations
    ''' <summary>
    ''' xcount selects the row of the two-dimensional result arrays and n selects the support within
    ''' it. n also indexes every per-support control array on FormworkDesignForm, so it must be a
    ''' valid index for both the arrays and the controls.
    ''' </summary>
    Public Sub Designfmwkstage2b(ByRef xcount As Object, ByRef n As Object)
        ' Any runtime error in the checks or in the control updates jumps to ErrHandler at the end
        ' instead of propagating to the caller.
        On Error GoTo ErrHandler
        ' The moment is compared by magnitude, so a negative stored moment such as -1.5 becomes a
        ' demand of 1.5.
        Quantity = Math.Abs(NegMomLHS2b(xcount, n))
        ' The 0.85 reduction applies only when all three flags equal 1; any other combination uses
        ' 1. The same factor is reused by every later check in this routine.
        If SpanInputCheck.IntEndContinuity = 1 And SpanInputCheck.HPPlusExtra = 1 And SpanInputCheck.BlockSupIntEndCont(xcount, n) = 1 Then PhiIntEndCont = 0.85 Else PhiIntEndCont = 1
        ' Capacity is the base moment capacity plus the accessory term scaled by HPPlusFac, both
        ' reduced by the factor. For example, MNegCap 2, HPPlusFac 0.5, MNegAcc 1 and factor 0.85
        ' give 1.7 + 0.425 = 2.125.
        Allowable = MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc
        If Allowable >= Quantity Then
            ' Black with regular style marks a pass; red with bold marks a failure. Each Font
            ' assignment builds a new Font with the same family and size and changes only the
            ' style.
            FormworkDesignForm.txtNegMom2b(n).ForeColor = Color.Black
            With FormworkDesignForm.txtNegMom2b(n).Font
                Dim FontNew9 As New Font(FormworkDesignForm.txtNegMom2b(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMom2b(n).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtNegMom2b(n).Font = FontNew9
            End With
            ' The two capacity columns are exclusive. Column 1 is used for StackdMatPos 1 without
            ' WetConcRes, and column 2 for StackdMatPos 2 or WetConcRes 1. With other values, such
            ' as StackdMatPos 3 and WetConcRes 0, no capacity box is touched.
            If SpanInputCheck.StackdMatPos = 1 And SpanInputCheck.WetConcRes = 0 Then
                ' A red colour already on this box is kept, so a pass here does not hide a failure
                ' shown earlier in the same capacity box.
                If FormworkDesignForm.txtNegMomCap1(n).ForeColor <> Color.Red Then
                    FormworkDesignForm.txtNegMomCap1(n).ForeColor = Color.Black
                    With FormworkDesignForm.txtNegMomCap1(n).Font
                        Dim FontNew As New Font(FormworkDesignForm.txtNegMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n).Font.Size, FontStyle.Regular)
                        FormworkDesignForm.txtNegMomCap1(n).Font = FontNew
                    End With
                Else
                    FormworkDesignForm.txtNegMomCap1(n).ForeColor = Color.Red
                    With FormworkDesignForm.txtNegMomCap1(n).Font
                        Dim FontNew As New Font(FormworkDesignForm.txtNegMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n).Font.Size, FontStyle.Bold)
                        FormworkDesignForm.txtNegMomCap1(n).Font = FontNew
                    End With
                End If
            ElseIf SpanInputCheck.StackdMatPos = 2 Or SpanInputCheck.WetConcRes = 1 Then
                FormworkDesignForm.txtNegMomCap2(n).ForeColor = Color.Black
                With FormworkDesignForm.txtNegMomCap2(n).Font
                    Dim FontNew As New Font(FormworkDesignForm.txtNegMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap2(n).Font.Size, FontStyle.Regular)
                    FormworkDesignForm.txtNegMomCap2(n).Font = FontNew
                End With
            End If
        Else
            ' On failure the demand box is always marked, whichever capacity column is active.
            FormworkDesignForm.txtNegMom2b(n).ForeColor = Color.Red
            With FormworkDesignForm.txtNegMom2b(n).Font
                Dim FontNew9 As New Font(FormworkDesignForm.txtNegMom2b(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMom2b(n).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtNegMom2b(n).Font = FontNew9
            End With
            If SpanInputCheck.StackdMatPos = 1 And SpanInputCheck.WetConcRes = 0 Then
                FormworkDesignForm.txtNegMomCap1(n).ForeColor = Color.Red
                With FormworkDesignForm.txtNegMomCap1(n).Font
                    Dim FontNew As New Font(FormworkDesignForm.txtNegMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n).Font.Size, FontStyle.Bold)
                    FormworkDesignForm.txtNegMomCap1(n).Font = FontNew
                End With
            ElseIf SpanInputCheck.StackdMatPos = 2 Or SpanInputCheck.WetConcRes = 1 Then
                FormworkDesignForm.txtNegMomCap2(n).ForeColor = Color.Red
                With FormworkDesignForm.txtNegMomCap2(n).Font
                    Dim FontNew As New Font(FormworkDesignForm.txtNegMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap2(n).Font.Size, FontStyle.Bold)
                    FormworkDesignForm.txtNegMomCap2(n).Font = FontNew
                End With
            End If
            ' The failure is recorded twice: under this support as its left-hand side, and under
            ' index n-1 as the right-hand side of the previous entry.
            SupportOK(n) = 0
            FmwkFail(xcount, n) = FmwkFail(xcount, n) & "NegLHS2b,"
            FmwkFail(xcount, n - 1) = FmwkFail(xcount, n - 1) & "NegRHS2b,"
        End If
        ' The signed moment is shown, not its magnitude. Int floors toward negative infinity, so
        ' -1.236 becomes -123.6 + 0.5 = -123.1, then -124, displayed as -1.24.
        FormworkDesignForm.txtNegMom2b(n).Text = Int(NegMomLHS2b(xcount, n) * 100 + 0.5) / 100
        If SpanInputCheck.StackdMatPos = 1 And SpanInputCheck.WetConcRes = 0 Then
            ' The displayed capacity is the same expression as the allowable moment computed
            ' earlier in this routine.
            FormworkDesignForm.txtNegMomCap1(n).Text = Int((MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc) * 100 + 0.5) / 100
        ElseIf SpanInputCheck.StackdMatPos = 2 Or SpanInputCheck.WetConcRes = 1 Then
            FormworkDesignForm.txtNegMomCap2(n).Text = Int((MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc) * 100 + 0.5) / 100
        End If
        ' Quantity now holds the reaction as stored, without Abs, so its sign matters in the
        ' comparison below.
        Quantity = ReactionLHS2b(xcount, n)
        ' The end bearing capacity is looked up by exact match on BMT. Any other BMT leaves
        ' REndCap holding the value it had before, because REndCap is shared module state.
        If SpanInputCheck.BMT = 0.6 Then REndCap = 9.152
        If SpanInputCheck.BMT = 0.75 Then REndCap = 11.44
        If SpanInputCheck.BMT = 0.9 Then REndCap = 18.47
        If SpanInputCheck.BMT = 1 Then REndCap = 23.17
        ' When the bearing is under 50, the table value is scaled by (1 + 0.01*bearing/BMT) / (1 +
        ' 0.5/BMT), which equals 1 at a bearing of 50. With BMT 1 and bearing 25: 23.17 / 1.5 *
        ' 1.25 ≈ 19.31.
        If SpanInputCheck.BlockBearing(xcount, n) < 50 Then REndCap = REndCap / (1 + 0.5 / SpanInputCheck.BMT) * (1 + 0.01 * SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT)
        ' A bearing below 1 sets a near-zero capacity, so any meaningful reaction fails the end
        ' check.
        If SpanInputCheck.BlockBearing(xcount, n) < 1 Then REndCap = 0.001
        ' The base internal bearing capacity grows with BMT squared, times a bracket that also
        ' depends on BMT; the other numbers are fixed multipliers.
        RIntCap = SpanInputCheck.BMT ^ 2 * 550 / 228 * 0.6892982456140351 * 0.955 * (2006 - 114.8712 / SpanInputCheck.BMT) / 150 / 0.6
        ' The reduction factor is below 1 only when BMT is under 2.5. For BMT 0.75 it is 1.06 -
        ' 0.2 = 0.86.
        If 1.06 - 0.15 / SpanInputCheck.BMT < 1 Then RIntCap = RIntCap * (1.06 - 0.15 / SpanInputCheck.BMT)
        ' Bearing lengths above 150 are treated as 150: 1.05 and 1.65 are 0.007*150 and 0.011*150.
        If SpanInputCheck.BlockBearing(xcount, n) > 150 Then
            If 150 / SpanInputCheck.BMT <= 60 Then RIntCap = RIntCap * (1 + 1.05 / SpanInputCheck.BMT) Else RIntCap = RIntCap * (0.75 + 1.65 / SpanInputCheck.BMT)
        Else
            ' The bearing-to-BMT ratio chooses the linear branch. At a ratio of 60 the two
            ' branches nearly agree: 1 + 0.42 = 1.42 against 0.75 + 0.66 = 1.41. With BMT 1 and
            ' bearing 100 the second branch gives 1.85.
            If SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT <= 60 Then RIntCap = RIntCap * (1 + 0.007 * SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT) Else RIntCap = RIntCap * (0.75 + 0.011 * SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT)
        End If
        ' When WetConcRes is 1, both capacities are recomputed from scratch, replacing everything
        ' worked out above.
        If SpanInputCheck.WetConcRes = 1 Then
            REndCap = 7.5 * SpanInputCheck.BMT ^ 2 * 550 * 0.5339473684210527 * 0.955 * (1 - 0.0761646 / SpanInputCheck.BMT) / 150
            ' The factor is applied only when it is at most 1, and it is floored at 0.5. BMT 0.6
            ' gives 1.15 - 0.625 = 0.525; BMT 0.5 would give 0.4, which is raised to 0.5.
            If 1.15 - 0.375 / SpanInputCheck.BMT <= 1 Then
                If 1.15 - 0.375 / SpanInputCheck.BMT >= 0.5 Then REndCap = REndCap * (1.15 - 0.375 / SpanInputCheck.BMT) Else REndCap = REndCap * 0.5
            End If
            ' Bearing is capped at 50 here: above 50 the multiplier stays at 1 + 0.5/BMT, the same
            ' as at exactly 50.
            If SpanInputCheck.BlockBearing(xcount, n) <= 50 Then REndCap = REndCap * (1 + 0.01 * SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT) Else REndCap = REndCap * (1 + 0.5 / SpanInputCheck.BMT)
            ' This near-zero guard comes after the scaling, so it overrides any value computed for
            ' a bearing under 1.
            If SpanInputCheck.BlockBearing(xcount, n) < 1 Then REndCap = 0.001
            RIntCap = 12.225 * SpanInputCheck.BMT ^ 2 * 550 * 0.6892982456140351 * 0.955 * (1 - 0.0574356 / SpanInputCheck.BMT) / 150
            If 1.06 - 0.15 / SpanInputCheck.BMT <= 1 Then RIntCap = RIntCap * (1.06 - 0.15 / SpanInputCheck.BMT)
            If SpanInputCheck.BlockBearing(xcount, n) <= 150 Then
                If SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT > 60 Then RIntCap = RIntCap * (0.75 + 0.011 * SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT) Else RIntCap = RIntCap * (1 + 0.007 * SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT)
            Else
                If 150 / SpanInputCheck.BMT > 60 Then RIntCap = RIntCap * (0.75 + 1.65 / SpanInputCheck.BMT) Else RIntCap = RIntCap * (1 + 1.05 / SpanInputCheck.BMT)
            End If
        End If
        ' Support 1 is checked against the end capacity and its accessory REndAcc. Every other
        ' support uses the internal capacity and RIntAcc.
        If n = 1 Then
            If SpanInputCheck.BlockBearing(xcount, n) < 1 Then Allowable = 0.001 Else Allowable = REndCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.REndAcc
        Else
            Allowable = RIntCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.RIntAcc
        End If
        ' The accessory capacity is added a second time, scaled only by the factor. This happens
        ' when RibAttach is 1 and either HPPlusEnds is 0 or this span set is flagged in
        ' HPPlusAllSpans.
        If SpanInputCheck.RibAttach = 1 And (SpanInputCheck.HPPlusEnds = 0 Or (SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(xcount) = 1)) Then
            If n = 1 Then
                ' The bearing guard is repeated so the near-zero end capacity is not raised by the
                ' added accessory term.
                If SpanInputCheck.BlockBearing(xcount, n) < 1 Then Allowable = 0.001 Else Allowable = Allowable + SpanInputCheck.REndAcc * PhiIntEndCont
            Else
                Allowable = Allowable + SpanInputCheck.RIntAcc * PhiIntEndCont
            End If
        End If
        If Allowable >= Quantity Then
            FormworkDesignForm.txtReact2b(n).ForeColor = Color.Black
            With FormworkDesignForm.txtReact2b(n).Font
                Dim FontNew2 As New Font(FormworkDesignForm.txtReact2b(n).Font.FontFamily.Name, FormworkDesignForm.txtReact2b(n).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtReact2b(n).Font = FontNew2
            End With
            If SpanInputCheck.StackdMatPos = 1 And SpanInputCheck.WetConcRes = 0 Then
                ' A red colour already on the box is kept, as in the moment check above.
                If FormworkDesignForm.txtReactCap1(n).ForeColor <> Color.Red Then
                    FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Black
                    With FormworkDesignForm.txtReactCap1(n).Font
                        Dim FontNew As New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Regular)
                        FormworkDesignForm.txtReactCap1(n).Font = FontNew
                    End With
                Else
                    FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Red
                    With FormworkDesignForm.txtReactCap1(n).Font
                        Dim FontNew As New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Bold)
                        FormworkDesignForm.txtReactCap1(n).Font = FontNew
                    End With
                End If
            ElseIf SpanInputCheck.StackdMatPos = 2 Or SpanInputCheck.WetConcRes = 1 Then
                FormworkDesignForm.txtReactCap2(n).ForeColor = Color.Black
                With FormworkDesignForm.txtReactCap2(n).Font
                    Dim FontNew2 As New Font(FormworkDesignForm.txtReactCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap2(n).Font.Size, FontStyle.Regular)
                    FormworkDesignForm.txtReactCap2(n).Font = FontNew2
                End With
            End If
        Else
            FormworkDesignForm.txtReact2b(n).ForeColor = Color.Red
            ' On failure both the demand and the column 1 capacity box are marked before the
            ' column choice below.
            FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Red
            With FormworkDesignForm.txtReact2b(n).Font
                Dim FontNew2 As New Font(FormworkDesignForm.txtReact2b(n).Font.FontFamily.Name, FormworkDesignForm.txtReact2b(n).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtReact2b(n).Font = FontNew2
            End With
            With FormworkDesignForm.txtReactCap1(n).Font
                Dim FontNew2 As New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtReactCap1(n).Font = FontNew2
            End With
            If SpanInputCheck.StackdMatPos = 1 And SpanInputCheck.WetConcRes = 0 Then
                FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Red
                With FormworkDesignForm.txtReactCap1(n).Font
                    Dim FontNew2 As New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Bold)
                    FormworkDesignForm.txtReactCap1(n).Font = FontNew2
                End With
            ElseIf SpanInputCheck.StackdMatPos = 2 Or SpanInputCheck.WetConcRes = 1 Then
                FormworkDesignForm.txtReactCap2(n).ForeColor = Color.Red
                With FormworkDesignForm.txtReactCap2(n).Font
                    Dim FontNew2 As New Font(FormworkDesignForm.txtReactCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap2(n).Font.Size, FontStyle.Bold)
                    FormworkDesignForm.txtReactCap2(n).Font = FontNew2
                End With
            End If
            SupportOK(n) = 0
            FmwkFail(xcount, n) = FmwkFail(xcount, n) & "ReacLHS2b,"
            FmwkFail(xcount, n - 1) = FmwkFail(xcount, n - 1) & "ReacRHS2b,"
        End If
        FormworkDesignForm.txtReact2b(n).Text = Int(ReactionLHS2b(xcount, n) * 100 + 0.5) / 100
        If SpanInputCheck.StackdMatPos = 1 And SpanInputCheck.WetConcRes = 0 Then
            ' Allowable here includes any accessory addition, so the shown capacity matches the
            ' value the reaction was compared with.
            FormworkDesignForm.txtReactCap1(n).Text = Int(Allowable * 100 + 0.5) / 100
        ElseIf SpanInputCheck.StackdMatPos = 2 Or SpanInputCheck.WetConcRes = 1 Then
            FormworkDesignForm.txtReactCap2(n).Text = Int(Allowable * 100 + 0.5) / 100
        End If
        ' The interaction adds the moment ratio, with its sign flipped, to FactorReac times the
        ' reaction ratio. It must run before Allowable is overwritten below, because it divides by
        ' the reaction capacity. For example, moment -1.5 over capacity 2.125 gives 0.71; reaction
        ' 4 over 8 with FactorReac 1 adds 0.5, for a total of about 1.21.
        MomReac2b(xcount, n) = -NegMomLHS2b(xcount, n) / (MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc) + FactorReac * ReactionLHS2b(xcount, n) / Allowable
        ' The combined check uses a fixed limit, ConstNegmomReac, not a computed capacity.
        Allowable = ConstNegmomReac
        If Allowable >= MomReac2b(xcount, n) Then
            FormworkDesignForm.txtMomReac2b(n).ForeColor = Color.Black
            With FormworkDesignForm.txtMomReac2b(n).Font
                Dim FontNew3 As New Font(FormworkDesignForm.txtMomReac2b(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReac2b(n).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtMomReac2b(n).Font = FontNew3
            End With
            If SpanInputCheck.StackdMatPos = 1 And SpanInputCheck.WetConcRes = 0 Then
                ' A red colour already on this box is kept on a pass, as in the earlier checks.
                If FormworkDesignForm.txtMomReacCap1(n).ForeColor <> Color.Red Then
                    FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Black
                    With FormworkDesignForm.txtMomReacCap1(n).Font
                        Dim FontNew3 As New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Regular)
                        FormworkDesignForm.txtMomReacCap1(n).Font = FontNew3
                    End With
                Else
                    FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Red
                    With FormworkDesignForm.txtMomReacCap1(n).Font
                        Dim FontNew3 As New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Bold)
                        FormworkDesignForm.txtMomReacCap1(n).Font = FontNew3
                    End With
                End If
            ElseIf SpanInputCheck.StackdMatPos = 2 Or SpanInputCheck.WetConcRes = 1 Then
                FormworkDesignForm.txtMomReacCap2(n).ForeColor = Color.Black
                With FormworkDesignForm.txtMomReacCap2(n).Font
                    Dim FontNew3 As New Font(FormworkDesignForm.txtMomReacCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap2(n).Font.Size, FontStyle.Regular)
                    FormworkDesignForm.txtMomReacCap2(n).Font = FontNew3
                End With
            End If
        Else
            FormworkDesignForm.txtMomReac2b(n).ForeColor = Color.Red
            FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Red
            With FormworkDesignForm.txtMomReac2b(n).Font
                Dim FontNew3 As New Font(FormworkDesignForm.txtMomReac2b(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReac2b(n).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtMomReac2b(n).Font = FontNew3
            End With
            With FormworkDesignForm.txtMomReacCap1(n).Font
                Dim FontNew3 As New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtMomReacCap1(n).Font = FontNew3
            End With
            If SpanInputCheck.StackdMatPos = 1 And SpanInputCheck.WetConcRes = 0 Then
                FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Red
                With FormworkDesignForm.txtMomReacCap1(n).Font
                    Dim FontNew3 As New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Bold)
                    FormworkDesignForm.txtMomReacCap1(n).Font = FontNew3
                End With
            ElseIf SpanInputCheck.StackdMatPos = 2 Or SpanInputCheck.WetConcRes = 1 Then
                FormworkDesignForm.txtMomReacCap2(n).ForeColor = Color.Red
                With FormworkDesignForm.txtMomReacCap2(n).Font
                    Dim FontNew3 As New Font(FormworkDesignForm.txtMomReacCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap2(n).Font.Size, FontStyle.Bold)
                    FormworkDesignForm.txtMomReacCap2(n).Font = FontNew3
                End With
            End If
            SupportOK(n) = 0
            FmwkFail(xcount, n) = FmwkFail(xcount, n) & "MomReacLHS2b,"
            FmwkFail(xcount, n - 1) = FmwkFail(xcount, n - 1) & "MomReacRHS2b,"
        End If
        FormworkDesignForm.txtMomReac2b(n).Text = Int(MomReac2b(xcount, n) * 100 + 0.5) / 100
        If SpanInputCheck.StackdMatPos = 1 And SpanInputCheck.WetConcRes = 0 Then
            ' The value shown is the fixed limit, because Allowable now holds ConstNegmomReac.
            FormworkDesignForm.txtMomReacCap1(n).Text = Int(Allowable * 100 + 0.5) / 100
        ElseIf SpanInputCheck.StackdMatPos = 2 Or SpanInputCheck.WetConcRes = 1 Then
            FormworkDesignForm.txtMomReacCap2(n).Text = Int(Allowable * 100 + 0.5) / 100
        End If
        ' The shear used is the larger of this support's left-hand shear and, for supports after
        ' the first, the right-hand shear of support n-1.
        MaxShear2b(xcount, n) = ShearLHS2b(xcount, n)
        If n > 1 Then If ShearRHS2b(xcount, n - 1) > ShearLHS2b(xcount, n) Then MaxShear2b(xcount, n) = ShearRHS2b(xcount, n - 1)
        ' The check uses the sum of squared utilisations, moment over factored moment capacity and
        ' shear over factored shear capacity. For example, 0.6 and 0.8 give 0.36 + 0.64 = 1.0.
        Quantity = (NegMomLHS2b(xcount, n) / (MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc)) ^ 2 + (MaxShear2b(xcount, n) / (SFCap * PhiIntEndCont)) ^ 2
        Allowable = ConstNegmomShear
        If Allowable >= Quantity Then
            FormworkDesignForm.txtShear2b(n).ForeColor = Color.Black
            With FormworkDesignForm.txtShear2b(n).Font
                Dim FontNew4 As New Font(FormworkDesignForm.txtShear2b(n).Font.FontFamily.Name, FormworkDesignForm.txtShear2b(n).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtShear2b(n).Font = FontNew4
            End With
            FormworkDesignForm.txtMomShear2b(n).ForeColor = Color.Black
            With FormworkDesignForm.txtMomShear2b(n).Font
                Dim FontNew5 As New Font(FormworkDesignForm.txtMomShear2b(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShear2b(n).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtMomShear2b(n).Font = FontNew5
            End With
            ' Only column 1 exists for this check, whatever StackdMatPos is. A red colour already
            ' on the box is kept on a pass.
            If FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Red Then
                FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Red
                With FormworkDesignForm.txtMomShearCap1(n).Font
                    Dim FontNew5 As New Font(FormworkDesignForm.txtMomShearCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n).Font.Size, FontStyle.Bold)
                    FormworkDesignForm.txtMomShearCap1(n).Font = FontNew5
                End With
            Else
                FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Black
                With FormworkDesignForm.txtMomShearCap1(n).Font
                    Dim FontNew5 As New Font(FormworkDesignForm.txtMomShearCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n).Font.Size, FontStyle.Regular)
                    FormworkDesignForm.txtMomShearCap1(n).Font = FontNew5
                End With
            End If
        Else
            FormworkDesignForm.txtShear2b(n).ForeColor = Color.Red
            FormworkDesignForm.txtMomShear2b(n).ForeColor = Color.Red
            FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Red
            With FormworkDesignForm.txtShear2b(n).Font
                Dim FontNew4 As New Font(FormworkDesignForm.txtShear2b(n).Font.FontFamily.Name, FormworkDesignForm.txtShear2b(n).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtShear2b(n).Font = FontNew4
            End With
            With FormworkDesignForm.txtMomShearCap1(n).Font
                Dim FontNew4 As New Font(FormworkDesignForm.txtMomShearCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtMomShearCap1(n).Font = FontNew4
            End With
            With FormworkDesignForm.txtMomShear2b(n).Font
                Dim FontNew4 As New Font(FormworkDesignForm.txtMomShear2b(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShear2b(n).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtMomShear2b(n).Font = FontNew4
            End With
            ' Failures are tagged for both neighbouring indices as in the earlier checks, and
            ' SupportOK(n) is cleared.
            FmwkFail(xcount, n) = FmwkFail(xcount, n) & "MomShearLHS2b,"
            FmwkFail(xcount, n - 1) = FmwkFail(xcount, n - 1) & "MomShearRHS2b,"
            SupportOK(n) = 0
        End If
        ' The displayed shear is the governing value chosen above, not necessarily this support's
        ' own left-hand shear.
        FormworkDesignForm.txtShear2b(n).Text = Int(MaxShear2b(xcount, n) * 100 + 0.5) / 100
        ' The combined utilisation is recomputed with the same expression used in the comparison,
        ' so the display matches the test.
        FormworkDesignForm.txtMomShear2b(n).Text = Int(((NegMomLHS2b(xcount, n) / (MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc)) ^ 2 + (MaxShear2b(xcount, n) / (SFCap * PhiIntEndCont)) ^ 2) * 100 + 0.5) / 100
        FormworkDesignForm.txtMomShearCap1(n).Text = Int(ConstNegmomShear * 100 + 0.5) / 100
        ' Exit Sub keeps normal completion from falling into the error handler.
        Exit Sub
ErrHandler: 'user pressed Cancel button
        ' A cancel error leaves the routine quietly, with nothing reported or saved.
        If VB.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        ' Error 7 shows a wait message, then Resume retries the statement that raised it.
        If Err.Number = 7 Then
            msg = MsgBox("Out of memory. Please wait", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            Resume
        End If
        ' Any other error shows its text and an advice message, then saves the project before the
        ' routine ends.
        MsgBox(VB.ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
End Module
