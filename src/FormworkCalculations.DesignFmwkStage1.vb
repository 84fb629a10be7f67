' Checks one support of a formwork block at the first stage and shows the results on
' FormworkDesignForm. The checks are negative moment, reaction, combined moment with reaction, and
' combined moment with shear, all for the left side of support n. When n is the block's last span,
' the same checks are also run for the closing support n + 1. Each check compares a demand with an
' Allowable. A pass paints the value and capacity boxes black and regular; a failure paints them
' red and bold, clears SupportOK and appends a comma-ended tag to the FmwkFail strings. The
' module-level Quantity, Allowable, REndCapStackdMat, RIntCapStackdMat and PhiIntEndCont are
' overwritten here, and PhiIntEndCont is read on entry before this routine sets it.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Module FormworkCalculations
    ''' <summary>
    ''' xcount selects the block row of the two-dimensional arrays and n the span within it. A
    ''' failure also writes to index n - 1, so for n = 1 the RHS tag lands in FmwkFail(xcount, 0).
    ''' </summary>
    Public Sub Designfmwkstage1(ByRef xcount As Object, ByRef n As Object)
        ' Any runtime error in the arithmetic, array access or form updates jumps to L0, which
        ' exits, retries or reports and saves, depending on the error.
        On Error GoTo L0
        'Check Negative Moment LHS of support first stage

        Quantity = Math.Abs(NegMomLHS1(xcount, n))
        ' Capacity is the base mat capacity plus HPPlusFac times the accessory capacity, both
        ' scaled by PhiIntEndCont; e.g. 5 * 1 + 1 * 1 * 2 = 7.
        Allowable = MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc


        ' Equality counts as a pass, here and in every later check.
        If Allowable >= Quantity Then
            FormworkDesignForm.txtNegMom1(n).ForeColor = Color.Black
            FormworkDesignForm.txtNegMomCap1(n).ForeColor = Color.Black
            ' A new Font is built because a Font's style cannot be changed in place; family and
            ' size are copied so only the weight changes.
            Dim f = New Font(FormworkDesignForm.txtNegMom1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMom1(n).Font.Size, FontStyle.Regular)
            FormworkDesignForm.txtNegMom1(n).Font = f
            Dim g = New Font(FormworkDesignForm.txtNegMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n).Font.Size, FontStyle.Regular)
            FormworkDesignForm.txtNegMomCap1(n).Font = g
        Else
            FormworkDesignForm.txtNegMom1(n).ForeColor = Color.Red
            FormworkDesignForm.txtNegMomCap1(n).ForeColor = Color.Red
            Dim f = New Font(FormworkDesignForm.txtNegMom1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMom1(n).Font.Size, FontStyle.Bold)
            FormworkDesignForm.txtNegMom1(n).Font = f
            Dim g = New Font(FormworkDesignForm.txtNegMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n).Font.Size, FontStyle.Bold)
            FormworkDesignForm.txtNegMomCap1(n).Font = g
            ' This routine only ever sets SupportOK to 0, so once a support fails it stays failed
            ' until other code resets it.
            SupportOK(n) = 0
            ' The same failure is recorded twice: as a left-side tag on span n and as a right-side
            ' tag on span n - 1, which shares this support.
            FmwkFail(xcount, n) = FmwkFail(xcount, n) & "NegLHS1,"
            FmwkFail(xcount, n - 1) = FmwkFail(xcount, n - 1) & "NegRHS1,"
        End If
        ' Int(x * 100 + 0.5) / 100 rounds to two decimals with halves going up; 3.456 gives
        ' Int(346.1) = 346, shown as 3.46.
        FormworkDesignForm.txtNegMom1(n).Text = Int((NegMomLHS1(xcount, n) * 100) + 0.5) / 100
        ' The capacity expression is recomputed rather than read from Allowable, so it must be
        ' kept identical to the one the check used.
        FormworkDesignForm.txtNegMomCap1(n).Text = Int(((MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc) * 100) + 0.5) / 100

        'Design reaction LHS of support 1st stage

        Quantity = ReactionLHS1(xcount, n)

        ' The end capacity is taken from a table only for these four exact BMT values; any other
        ' BMT leaves REndCapStackdMat at whatever it held before.
        If SpanInputCheck.BMT = 0.6 Then REndCapStackdMat = 9.152
        If SpanInputCheck.BMT = 0.75 Then REndCapStackdMat = 11.44
        If SpanInputCheck.BMT = 0.9 Then REndCapStackdMat = 18.47
        If SpanInputCheck.BMT = 1 Then REndCapStackdMat = 23.17

        ' A bearing under 50 scales the end capacity by (1 + 0.01 * bearing / BMT) / (1 + 0.5 /
        ' BMT), which equals 1 at a bearing of 50. For example, BMT 1 and bearing 30 give 23.17 /
        ' 1.5 * 1.3 ≈ 20.08.
        If SpanInputCheck.BlockBearing(xcount, n) < 50 Then REndCapStackdMat = REndCapStackdMat / (1 + 0.5 / SpanInputCheck.BMT) * (1 + 0.01 * SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT)
        ' This must follow the previous line so it overrides it: a bearing under 1 leaves a token
        ' capacity of 0.001, which fails any real reaction.
        If SpanInputCheck.BlockBearing(xcount, n) < 1 Then REndCapStackdMat = 0.001
        ' Unlike the end capacity, the interior capacity is rebuilt from BMT on every call, so no
        ' value carries over between calls.
        RIntCapStackdMat = SpanInputCheck.BMT ^ 2 * 550 / 228 * 0.6892982456140351 * 0.955 * (2006 - (114.8712 / SpanInputCheck.BMT)) / 150 / 0.6

        ' The factor 1.06 - 0.15 / BMT is applied only when it reduces capacity, which for
        ' positive BMT means BMT below 2.5; BMT 1 gives a factor of 0.91.
        If 1.06 - 0.15 / SpanInputCheck.BMT < 1 Then
            RIntCapStackdMat = RIntCapStackdMat * (1.06 - 0.15 / SpanInputCheck.BMT)
        End If

        ' Above 150 the constants 1.05 and 1.65 equal 0.007 * 150 and 0.011 * 150, so the bearing
        ' is effectively capped at 150.
        If SpanInputCheck.BlockBearing(xcount, n) > 150 Then
            If 150 / SpanInputCheck.BMT <= 60 Then
                RIntCapStackdMat = RIntCapStackdMat * (1 + 1.05 / SpanInputCheck.BMT)
            Else
                RIntCapStackdMat = RIntCapStackdMat * (0.75 + 1.65 / SpanInputCheck.BMT)
            End If
        Else
            ' The bearing/BMT ratio picks the branch: up to 60 the factor is 1 + 0.007 * ratio,
            ' above 60 it is 0.75 + 0.011 * ratio. The two meet closely at 60 (1.42 against 1.41);
            ' BMT 1 and bearing 100 give 1.85.
            If SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT <= 60 Then
                RIntCapStackdMat = RIntCapStackdMat * (1 + 0.007 * SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT)
            Else
                RIntCapStackdMat = RIntCapStackdMat * (0.75 + 0.011 * SpanInputCheck.BlockBearing(xcount, n) / SpanInputCheck.BMT)
            End If
        End If

        ' Support 1 is the block's end support and uses the end capacity; every later support uses
        ' the interior capacity computed above.
        If n = 1 Then
            If SpanInputCheck.BlockBearing(xcount, n) < 1 Then
                Allowable = 0.001
            Else
                Allowable = REndCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.REndAcc
            End If

        Else
            Allowable = RIntCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.RIntAcc
        End If
        ' When the rib condition holds, the accessory capacity is added a second time, without
        ' HPPlusFac. With PhiIntEndCont 1 and REndAcc 2, Allowable rises by 2; a bearing under 1
        ' at support 1 still pins it at 0.001.
        If SpanInputCheck.RibAttach = 1 And (SpanInputCheck.HPPlusEnds = 0 Or (SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(xcount) = 1)) Then
            If n = 1 Then
                If SpanInputCheck.BlockBearing(xcount, n) < 1 Then
                    Allowable = 0.001
                Else
                    Allowable = Allowable + PhiIntEndCont * SpanInputCheck.REndAcc
                End If
            Else
                Allowable = Allowable + PhiIntEndCont * SpanInputCheck.RIntAcc
            End If
        End If

        ' Quantity here is the signed ReactionLHS1, with no Math.Abs.
        If Allowable >= Quantity Then
            FormworkDesignForm.txtReact1(n).ForeColor = Color.Black
            FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Black
            Dim f = New Font(FormworkDesignForm.txtReact1(n).Font.FontFamily.Name, FormworkDesignForm.txtReact1(n).Font.Size, FontStyle.Regular)
            FormworkDesignForm.txtReact1(n).Font = f
            Dim g = New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Regular)
            FormworkDesignForm.txtReactCap1(n).Font = g
        Else
            FormworkDesignForm.txtReact1(n).ForeColor = Color.Red
            FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Red
            Dim f = New Font(FormworkDesignForm.txtReact1(n).Font.FontFamily.Name, FormworkDesignForm.txtReact1(n).Font.Size, FontStyle.Bold)
            FormworkDesignForm.txtReact1(n).Font = f
            Dim g = New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Bold)
            FormworkDesignForm.txtReactCap1(n).Font = g
            ' Reaction failures are tagged the same way as moment failures: LHS on span n and RHS
            ' on span n - 1.
            SupportOK(n) = 0
            FmwkFail(xcount, n) = FmwkFail(xcount, n) & "ReacLHS1,"
            FmwkFail(xcount, n - 1) = FmwkFail(xcount, n - 1) & "ReacRHS1,"
        End If
        FormworkDesignForm.txtReact1(n).Text = Int(ReactionLHS1(xcount, n) * 100 + 0.5) / 100
        ' The capacity shown is the final Allowable, including any rib addition.
        FormworkDesignForm.txtReactCap1(n).Text = Int(Allowable * 100 + 0.5) / 100

        ' The Right(..., 1) test stops " - Stg I" being appended again on later calls, since the
        ' label then already ends in "I".
        If SpanInputCheck.WetConcRes = 1 Or SpanInputCheck.StackdMatPos = 2 Then
            If Not Right(FormworkDesignForm.lblMaxReac.Text, 1) = "I" Then
                FormworkDesignForm.lblMaxReac.Text = FormworkDesignForm.lblMaxReac.Text + " - Stg I"
            End If
        End If
        'Check combined moment and reaction, left of this support

        MomReac1(xcount, n) = -1 * NegMomLHS1(xcount, n) / (MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc) + 1.2 * ReactionLHS1(xcount, n) / Allowable
        ' The line above stores a combined ratio: the negated moment over the moment capacity,
        ' plus 1.2 times the reaction over the reaction Allowable. It must run before Allowable is
        ' overwritten here. With NegMomLHS1 = -3 and capacity 6 that is 0.5, and reaction 4 over
        ' Allowable 8 adds 1.2 * 0.5, giving 1.1.
        Allowable = ConstNegmomReacStackdMat

        ' The limit is the fixed ConstNegmomReacStackdMat, not a capacity from this support.
        If Allowable >= MomReac1(xcount, n) Then
            FormworkDesignForm.txtMomReac1(n).ForeColor = Color.Black
            FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Black
            Dim f = New Font(FormworkDesignForm.txtMomReac1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReac1(n).Font.Size, FontStyle.Regular)
            FormworkDesignForm.txtMomReac1(n).Font = f
            Dim g = New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Regular)
            FormworkDesignForm.txtMomReacCap1(n).Font = g
        Else
            FormworkDesignForm.txtMomReac1(n).ForeColor = Color.Red
            FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Red
            Dim f = New Font(FormworkDesignForm.txtMomReac1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReac1(n).Font.Size, FontStyle.Bold)
            FormworkDesignForm.txtMomReac1(n).Font = f
            Dim g = New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Bold)
            FormworkDesignForm.txtMomReacCap1(n).Font = g
            SupportOK(n) = 0
            FmwkFail(xcount, n) = FmwkFail(xcount, n) & "MomReacLHS1,"
            FmwkFail(xcount, n - 1) = FmwkFail(xcount, n - 1) & "MomReacRHS1,"
        End If
        FormworkDesignForm.txtMomReac1(n).Text = Int(MomReac1(xcount, n) * 100 + 0.5) / 100
        ' The cap box shows the constant limit, so it is the same for every support.
        FormworkDesignForm.txtMomReacCap1(n).Text = Int(ConstNegmomReacStackdMat * 100 + 0.5) / 100

        ' This uses the same append-once suffix rule as the reaction label, applied to the
        ' combined label.
        If SpanInputCheck.WetConcRes = 1 Or SpanInputCheck.StackdMatPos = 2 Then
            If Not Right(FormworkDesignForm.lblMaxMomReac.Text, 1) = "I" Then
                FormworkDesignForm.lblMaxMomReac.Text = FormworkDesignForm.lblMaxMomReac.Text + " - Stg I"
            End If
        End If

        'This is the left shear check for first stage
        MaxShear1(xcount, n) = ShearLHS1(xcount, n)

        'Reset maximum shear to largest of two sides' shear

        If n > 1 Then
            ' From the second support on, the design shear is the larger of this span's left shear
            ' and the previous span's right shear; e.g. 4 and 5 give 5. For n = 1 only the left
            ' shear is used.
            If ShearRHS1(xcount, n - 1) > ShearLHS1(xcount, n) Then MaxShear1(xcount, n) = ShearRHS1(xcount, n - 1)
        End If

        'Check combined moment and shear, left of this support

        Quantity = (NegMomLHS1(xcount, n) / (MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc)) ^ 2 + ((MaxShear1(xcount, n) / (SFCapStackdMat * PhiIntEndCont)) ^ 2)
        ' The Quantity above sums the squares of the moment ratio and the shear ratio, so signs
        ' drop out; 0.6 and 0.7 give 0.36 + 0.49 = 0.85, checked against ConstNegmomShear.
        Allowable = ConstNegmomShear


        ' The shear box is coloured together with the combined boxes, so a red shear value means
        ' the combined check failed, not a plain shear check.
        If Allowable >= Quantity Then
            FormworkDesignForm.txtShear1(n).ForeColor = Color.Black
            FormworkDesignForm.txtMomShear1(n).ForeColor = Color.Black
            FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Black
            Dim f = New Font(FormworkDesignForm.txtShear1(n).Font.FontFamily.Name, FormworkDesignForm.txtShear1(n).Font.Size, FontStyle.Regular)
            FormworkDesignForm.txtShear1(n).Font = f
            Dim g = New Font(FormworkDesignForm.txtMomShearCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n).Font.Size, FontStyle.Regular)
            FormworkDesignForm.txtMomShearCap1(n).Font = g
            Dim h = New Font(FormworkDesignForm.txtMomShear1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShear1(n).Font.Size, FontStyle.Regular)
            FormworkDesignForm.txtMomShear1(n).Font = h
        Else
            FormworkDesignForm.txtShear1(n).ForeColor = Color.Red
            FormworkDesignForm.txtMomShear1(n).ForeColor = Color.Red
            FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Red
            Dim f = New Font(FormworkDesignForm.txtShear1(n).Font.FontFamily.Name, FormworkDesignForm.txtShear1(n).Font.Size, FontStyle.Bold)
            FormworkDesignForm.txtShear1(n).Font = f
            Dim g = New Font(FormworkDesignForm.txtMomShearCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n).Font.Size, FontStyle.Bold)
            FormworkDesignForm.txtMomShearCap1(n).Font = g
            Dim h = New Font(FormworkDesignForm.txtMomShear1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShear1(n).Font.Size, FontStyle.Bold)
            FormworkDesignForm.txtMomShear1(n).Font = h
            SupportOK(n) = 0
            FmwkFail(xcount, n) = FmwkFail(xcount, n) & "MomShearLHS1,"
            FmwkFail(xcount, n - 1) = FmwkFail(xcount, n - 1) & "MomShearRHS1,"
        End If
        ' The shear shown is MaxShear1, the larger of the two sides when n > 1.
        FormworkDesignForm.txtShear1(n).Text = Int(MaxShear1(xcount, n) * 100 + 0.5) / 100
        ' The combined value is recomputed from the same terms as Quantity, so both expressions
        ' must change together.
        FormworkDesignForm.txtMomShear1(n).Text = Int(((NegMomLHS1(xcount, n) / (MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc)) ^ 2 + (MaxShear1(xcount, n) / (SFCapStackdMat * PhiIntEndCont)) ^ 2) * 100 + 0.5) / 100
        FormworkDesignForm.txtMomShearCap1(n).Text = Int(ConstNegmomShear * 100 + 0.5) / 100

        'If last block then check final support for 1st stage
        If n = SpanInputCheck.SpansInBlock(xcount) Then
            'special check for hp+ rib if next span has integral end continuity
            If SpanInputCheck.IntEndContinuity = 1 And SpanInputCheck.HPPlusExtra = 1 And SpanInputCheck.BlockSupIntEndCont(xcount, n + 1) = 1 Then
                ' PhiIntEndCont is reset for the closing support and stays at this value after the
                ' routine returns. At 0.85 a capacity of 7 becomes 5.95, since both terms are
                ' scaled.
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            'Check Negative Moment RHS of support first stage

            Quantity = NegMomRHS1(xcount, n)


            ' The closing support's capacity uses the same formula as the left-side check, but
            ' with the PhiIntEndCont just set.
            Allowable = MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc

            If Allowable >= Quantity Then
                FormworkDesignForm.txtNegMom1(n + 1).ForeColor = Color.Black
                FormworkDesignForm.txtNegMomCap1(n + 1).ForeColor = Color.Black
                Dim f = New Font(FormworkDesignForm.txtNegMom1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtNegMom1(n + 1).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtNegMom1(n + 1).Font = f
                Dim g = New Font(FormworkDesignForm.txtNegMomCap1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n + 1).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtNegMomCap1(n + 1).Font = g
            Else
                FormworkDesignForm.txtNegMom1(n + 1).ForeColor = Color.Red
                FormworkDesignForm.txtNegMomCap1(n + 1).ForeColor = Color.Red
                Dim f = New Font(FormworkDesignForm.txtNegMom1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtNegMom1(n + 1).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtNegMom1(n + 1).Font = f
                Dim g = New Font(FormworkDesignForm.txtNegMomCap1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n + 1).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtNegMomCap1(n + 1).Font = g
                ' The closing support has no following span in the block, so its failure tags go
                ' only to span n and to SupportOK(n + 1).
                SupportOK(n + 1) = 0
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "NegRHS1,"
            End If
            ' Results for the closing support go into the n + 1 boxes, one past the span being
            ' checked.
            FormworkDesignForm.txtNegMom1(n + 1).Text = Int(NegMomRHS1(xcount, n) * 100 + 0.5) / 100

            FormworkDesignForm.txtNegMomCap1(n + 1).Text = Int((MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc) * 100 + 0.5) / 100

            'Design reaction RHS of support 1st stage
            Quantity = ReactionRHS1(xcount, n)

            ' The same table and bearing adjustments as the left-side check are used, but with the
            ' bearing at support n + 1.
            If SpanInputCheck.BMT = 0.6 Then REndCapStackdMat = 9.152
            If SpanInputCheck.BMT = 0.75 Then REndCapStackdMat = 11.44
            If SpanInputCheck.BMT = 0.9 Then REndCapStackdMat = 18.47
            If SpanInputCheck.BMT = 1 Then REndCapStackdMat = 23.17

            If SpanInputCheck.BlockBearing(xcount, n + 1) < 50 Then REndCapStackdMat = REndCapStackdMat / (1 + 0.5 / SpanInputCheck.BMT) * (1 + 0.01 * SpanInputCheck.BlockBearing(xcount, n + 1) / SpanInputCheck.BMT)
            If SpanInputCheck.BlockBearing(xcount, n + 1) < 1 Then REndCapStackdMat = 0.001
            ' The closing support always uses the end capacity; the interior capacity is not used
            ' here.
            Allowable = REndCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.REndAcc
            ' Under the rib condition, Allowable is replaced so the accessory capacity counts once
            ' at full weight instead of being scaled by HPPlusFac.
            If SpanInputCheck.RibAttach = 1 And (SpanInputCheck.HPPlusEnds = 0 Or (SpanInputCheck.HPPlusEnds = 1 And HPPlusAllSpans(xcount) = 1)) Then Allowable = REndCapStackdMat * PhiIntEndCont + PhiIntEndCont * SpanInputCheck.REndAcc
            ' This comes last so a bearing under 1 wins over both assignments above.
            If SpanInputCheck.BlockBearing(xcount, n + 1) < 1 Then Allowable = 0.001

            If Allowable >= Quantity Then
                FormworkDesignForm.txtReact1(n + 1).ForeColor = Color.Black
                FormworkDesignForm.txtReactCap1(n + 1).ForeColor = Color.Black
                Dim f = New Font(FormworkDesignForm.txtReact1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtReact1(n + 1).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtReact1(n + 1).Font = f
                Dim g = New Font(FormworkDesignForm.txtReactCap1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n + 1).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtReactCap1(n + 1).Font = g
            Else
                FormworkDesignForm.txtReact1(n + 1).ForeColor = Color.Red
                FormworkDesignForm.txtReactCap1(n + 1).ForeColor = Color.Red
                Dim f = New Font(FormworkDesignForm.txtReact1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtReact1(n + 1).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtReact1(n + 1).Font = f
                Dim g = New Font(FormworkDesignForm.txtReactCap1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n + 1).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtReactCap1(n + 1).Font = g
                SupportOK(n + 1) = 0
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "ReacRHS1,"
            End If
            FormworkDesignForm.txtReact1(n + 1).Text = Int(ReactionRHS1(xcount, n) * 100 + 0.5) / 100
            ' The capacity shown is the Allowable after all three assignments.
            FormworkDesignForm.txtReactCap1(n + 1).Text = Int(Allowable * 100 + 0.5) / 100

            'Check combined moment and reaction, left of this support

            MomReac1(xcount, n + 1) = NegMomRHS1(xcount, n) / (MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc) + 1.2 * ReactionRHS1(xcount, n) / Allowable
            ' The ratio stored just above goes in index n + 1 and uses the reaction Allowable of
            ' the closing support, so it must precede this overwrite.
            Allowable = ConstNegmomReacStackdMat
            If Allowable >= MomReac1(xcount, n + 1) Then
                FormworkDesignForm.txtMomReac1(n + 1).ForeColor = Color.Black
                FormworkDesignForm.txtMomReacCap1(n + 1).ForeColor = Color.Black
                Dim f = New Font(FormworkDesignForm.txtMomReac1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtMomReac1(n + 1).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtMomReac1(n + 1).Font = f
                Dim g = New Font(FormworkDesignForm.txtMomReacCap1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n + 1).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtMomReacCap1(n + 1).Font = g
            Else
                FormworkDesignForm.txtMomReac1(n + 1).ForeColor = Color.Red
                FormworkDesignForm.txtMomReacCap1(n + 1).ForeColor = Color.Red
                Dim f = New Font(FormworkDesignForm.txtMomReac1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtMomReac1(n + 1).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtMomReac1(n + 1).Font = f
                Dim g = New Font(FormworkDesignForm.txtMomReacCap1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n + 1).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtMomReacCap1(n + 1).Font = g
                SupportOK(n + 1) = 0
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "MomReacRHS1,"
            End If
            FormworkDesignForm.txtMomReac1(n + 1).Text = Int(MomReac1(xcount, n + 1) * 100 + 0.5) / 100
            FormworkDesignForm.txtMomReacCap1(n + 1).Text = Int(ConstNegmomReacStackdMat * 100 + 0.5) / 100


            'Shear check at last support
            Quantity = (NegMomRHS1(xcount, n) / (MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc)) ^ 2 + (ShearRHS1(xcount, n) / (SFCapStackdMat * PhiIntEndCont)) ^ 2
            ' There is no neighbouring span past the closing support, so ShearRHS1 is used
            ' directly rather than a maximum of two sides.
            Allowable = ConstNegmomShear

            If Allowable >= Quantity Then
                FormworkDesignForm.txtShear1(n + 1).ForeColor = Color.Black
                FormworkDesignForm.txtMomShear1(n + 1).ForeColor = Color.Black
                FormworkDesignForm.txtMomShearCap1(n + 1).ForeColor = Color.Black
                Dim f = New Font(FormworkDesignForm.txtShear1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtShear1(n + 1).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtShear1(n + 1).Font = f
                Dim g = New Font(FormworkDesignForm.txtMomShearCap1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n + 1).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtMomShearCap1(n + 1).Font = g
                Dim h = New Font(FormworkDesignForm.txtMomShear1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtMomShear1(n + 1).Font.Size, FontStyle.Regular)
                FormworkDesignForm.txtMomShear1(n + 1).Font = h
            Else
                FormworkDesignForm.txtShear1(n + 1).ForeColor = Color.Red
                FormworkDesignForm.txtMomShear1(n + 1).ForeColor = Color.Red
                FormworkDesignForm.txtMomShearCap1(n + 1).ForeColor = Color.Red
                Dim f = New Font(FormworkDesignForm.txtShear1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtShear1(n + 1).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtShear1(n + 1).Font = f
                Dim g = New Font(FormworkDesignForm.txtMomShearCap1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n + 1).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtMomShearCap1(n + 1).Font = g
                Dim h = New Font(FormworkDesignForm.txtMomShear1(n + 1).Font.FontFamily.Name, FormworkDesignForm.txtMomShear1(n + 1).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtMomShear1(n + 1).Font = h
                SupportOK(n + 1) = 0
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "MomShearRHS1,"
            End If
            ' The shear box for the closing support shows ShearRHS1 of span n.
            FormworkDesignForm.txtShear1(n + 1).Text = Int(ShearRHS1(xcount, n) * 100 + 0.5) / 100
            ' This repeats the Quantity expression above; keep the two identical.
            FormworkDesignForm.txtMomShear1(n + 1).Text = Int(((NegMomRHS1(xcount, n) / (MNegCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * SpanInputCheck.MNegAcc)) ^ 2 + (ShearRHS1(xcount, n) / (SFCapStackdMat * PhiIntEndCont)) ^ 2) * 100 + 0.5) / 100
            FormworkDesignForm.txtMomShearCap1(n + 1).Text = Int(ConstNegmomShear * 100 + 0.5) / 100
        End If
        ' Without this exit, normal completion would fall through into the error handler.
        Exit Sub
L0:
        ' A cancel is recognised by comparing the error's message text and ends the routine
        ' silently.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        ElseIf Err.Number = 7 Then
            ' Error 7 is the VB out-of-memory error; after the message, Resume re-runs the
            ' statement that failed.
            msg = MsgBox("Out of memory. Please wait", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
            Resume
        Else
            ' Any other error is shown, then the project is saved through SaveProject, and the
            ' routine ends without finishing the remaining checks.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If

    End Sub
End Module
