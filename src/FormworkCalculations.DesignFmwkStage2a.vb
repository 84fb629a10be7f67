' Checks one support n of layout xcount against four conditions, and writes each demand and its
' limit into indexed text boxes on FormworkDesignForm: black and regular when the check passes,
' red and bold when it fails. The four conditions are negative moment, reaction, a combined
' moment–reaction ratio and a combined moment–shear ratio. It reads demand arrays filled elsewhere
' (NegMomLHS2a, ReactionLHS2a, ShearLHS2a, ShearRHS2a) and module-level settings, so those must be
' populated before the call. Steps share module variables Quantity, Allowable and PhiIntEndCont,
' and the moment–reaction step divides by the Allowable left by the reaction step, so the step
' order matters. Each failure clears SupportOK(n) and appends tags to FmwkFail for both n and n-1.
Option Strict Off
Option Explicit On

Partial Module FormworkCalculations
	
    ''' <summary>
    ''' Support 1 is treated as the end support and higher n as interior supports. FmwkFail(xcount,
    ''' n - 1) is written on failure, so index n-1 must exist, which is 0 when n is 1.
    ''' </summary>
    Public Sub Designfmwkstage2a(ByRef xcount As Object, ByRef n As Object) '2a
        ' A runtime error in any step jumps to ErrHandler, and form updates made by earlier steps
        ' stay as they are.
        On Error GoTo ErrHandler

        ' The check compares magnitudes, so the sign of the stored moment does not matter here,
        ' while the displayed value below keeps its sign.
        Quantity = System.Math.Abs(NegMomLHS2a(xcount, n)) ' negative moment at interior support

        ' The 0.85 factor applies only when all three flags equal 1; otherwise it is 1.0.
        ' PhiIntEndCont is module state and scales every capacity used in the later steps of this
        ' routine.
        If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(xcount, n) = 1 Then
            PhiIntEndCont = 0.85
        Else
            PhiIntEndCont = 1.0
        End If
        ' Equals PhiIntEndCont * (MNegCap + HPPlusFac * MNegAcc); e.g. MNegCap 2, MNegAcc 1,
        ' HPPlusFac 0.5, phi 0.85 gives 1.7 + 0.425 = 2.125.
        Allowable = (MNegCap * PhiIntEndCont) + HPPlusFac * PhiIntEndCont * MNegAcc 'negative moment at internal support

        If Allowable >= Quantity Then 'negative moment at internal support
            FormworkDesignForm.txtNegMom2a(n).ForeColor = Color.Black
            Dim f = New Font(FormworkDesignForm.txtNegMom2a(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMom2a(n).Font.Size, FontStyle.Regular) 'set regular
            FormworkDesignForm.txtNegMom2a(n).Font = f
            ' A mode other than these two (StackdMatPos neither 1 nor 2 with WetConcRes 0) updates
            ' no capacity box.
            If StackdMatPos = 1 And WetConcRes = 0 Then
                ' The Cap1 box is shared across supports and checks, so one that is already red
                ' stays red and bold even when this check passes.
                If FormworkDesignForm.txtNegMomCap1(n).ForeColor <> Color.Red Then
                    FormworkDesignForm.txtNegMomCap1(n).ForeColor = Color.Black
                    Dim g = New Font(FormworkDesignForm.txtNegMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n).Font.Size, FontStyle.Regular) 'set regular
                    FormworkDesignForm.txtNegMomCap1(n).Font = g
                Else
                    FormworkDesignForm.txtNegMomCap1(n).ForeColor = Color.Red
                    Dim g = New Font(FormworkDesignForm.txtNegMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n).Font.Size, FontStyle.Bold) 'set bold
                    FormworkDesignForm.txtNegMomCap1(n).Font = g
                End If
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtNegMomCap2(n).ForeColor = Color.Black
                Dim g = New Font(FormworkDesignForm.txtNegMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap2(n).Font.Size, FontStyle.Regular) 'set regular
                FormworkDesignForm.txtNegMomCap2(n).Font = g
            End If
        Else
            FormworkDesignForm.txtNegMom2a(n).ForeColor = Color.Red
            Dim f = New Font(FormworkDesignForm.txtNegMom2a(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMom2a(n).Font.Size, FontStyle.Bold) 'set bold
            FormworkDesignForm.txtNegMom2a(n).Font = f
            If StackdMatPos = 1 And WetConcRes = 0 Then
                FormworkDesignForm.txtNegMomCap1(n).ForeColor = Color.Red
                Dim g = New Font(FormworkDesignForm.txtNegMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap1(n).Font.Size, FontStyle.Bold) 'set bold
                FormworkDesignForm.txtNegMomCap1(n).Font = g
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtNegMomCap2(n).ForeColor = Color.Red
                Dim g = New Font(FormworkDesignForm.txtNegMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtNegMomCap2(n).Font.Size, FontStyle.Bold) 'set bold
                FormworkDesignForm.txtNegMomCap2(n).Font = g
            End If
            ' Failure tags form a comma-separated list; the same support is tagged as the left end
            ' of span n and the right end of span n-1.
            SupportOK(n) = 0
            FmwkFail(xcount, n) &= "NegLHS2a,"
            FmwkFail(xcount, n - 1) &= "NegRHS2a,"
        End If

        ' Rounds to two decimals as Int(x*100+0.5)/100; e.g. 1.236 gives 124.1, Int 124, so 1.24.
        FormworkDesignForm.txtNegMom2a(n).Text = Int(NegMomLHS2a(xcount, n) * 100 + 0.5) / 100
        If StackdMatPos = 1 And WetConcRes = 0 Then
            ' Recomputes the same capacity as Allowable above, so the displayed limit matches the
            ' one tested.
            FormworkDesignForm.txtNegMomCap1(n).Text = Int((MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MNegAcc) * 100 + 0.5) / 100
        ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
            FormworkDesignForm.txtNegMomCap2(n).Text = Int((MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MNegAcc) * 100 + 0.5) / 100
        End If
230:

        ' Reaction check: the capacity depends on board thickness BMT, bearing length and whether
        ' wet concrete restraint applies.
        Quantity = ReactionLHS2a(xcount, n) 'reactions at supports

        ' These are exact-equality lookups, so only these four BMT values set REndCap here.
        If BMT = 0.6 Then REndCap = 9.152 ' stiffness relationship, positive moment capacity
        If BMT = 0.75 Then REndCap = 11.44 ' stiffness relationship, positive moment capacity
        If BMT = 0.9 Then REndCap = 18.47 ' stiffness relationship, positive moment capacity
        If BMT = 1.0 Then REndCap = 23.17 ' stiffness relationship, positive moment capacity

        ' Scales the end capacity linearly with bearing below 50; at 50 both factors match, so
        ' there is no jump. E.g. BMT 0.75, bearing 25: 11.44 / 1.6667 * 1.3333 = 9.152.
        If BlockBearing(xcount, n) < 50 Then
            REndCap = REndCap / (1 + 0.5 / BMT) * (1 + 0.01 * BlockBearing(xcount, n) / BMT)
        End If
        ' A bearing under 1 gives a near-zero but non-zero capacity, so the check fails and later
        ' divisions by Allowable still yield a number.
        If BlockBearing(xcount, n) < 1 Then REndCap = 0.001
        RIntCap = BMT ^ 2 * 550 / 228 * 0.6892982456140351 * 0.955 * (2006 - 114.87119999999999 / BMT) / 150 / 0.6 'symmetrical based on 1=1
        ' The factor 1.06 - 0.15/BMT is applied only when it falls below 1, i.e. BMT under 2.5;
        ' e.g. BMT 0.9 gives 0.8933.
        If 1.06 - 0.15 / BMT < 1 Then RIntCap = RIntCap * (1.06 - 0.15 / BMT)
        ' A bearing above 150 is treated as 150, since 1.05 and 1.65 equal 0.007*150 and
        ' 0.011*150. The factor is linear in bearing/BMT up to 60, then switches to a flatter
        ' line; e.g. BMT 0.75, bearing 30 gives ratio 40 and factor 1.28.
        If BlockBearing(xcount, n) > 150 Then
            If 150 / BMT <= 60 Then RIntCap = RIntCap * (1 + 1.05 / BMT) Else RIntCap = RIntCap * (0.75 + 1.65 / BMT)
        Else
            If BlockBearing(xcount, n) / BMT <= 60 Then
                RIntCap = RIntCap * (1 + 0.007 * BlockBearing(xcount, n) / BMT)
            Else
                RIntCap = RIntCap * (0.75 + 0.011 * BlockBearing(xcount, n) / BMT)
            End If
        End If
        ' With wet concrete restraint, both capacities are rebuilt from scratch, overriding the
        ' values set above.
        If WetConcRes = 1 Then 'reduction in reaction due to wet concrete restraint
            REndCap = 7.5 * BMT ^ 2 * 550 * 0.5339473684210527 * 0.955 * (1 - 0.0761646 / BMT) / 150
            ' Clamps the thickness factor 1.15 - 0.375/BMT to between 0.5 and 1; e.g. BMT 0.6
            ' gives 0.525, BMT 0.5 gives 0.4, raised to 0.5.
            If 1.15 - 0.375 / BMT <= 1 Then
                If 1.15 - 0.375 / BMT >= 0.5 Then REndCap = REndCap * (1.15 - 0.375 / BMT) Else REndCap = REndCap * 0.5
            End If
            ' A bearing above 50 is treated as 50, because 0.5 equals 0.01*50.
            If BlockBearing(xcount, n) <= 50 Then
                REndCap = REndCap * (1 + 0.01 * BlockBearing(xcount, n) / BMT)
            Else
                REndCap = REndCap * (1 + 0.5 / BMT)
            End If
            If BlockBearing(xcount, n) < 1 Then REndCap = 0.001
            RIntCap = 12.225000000000001 * BMT ^ 2 * 550 * 0.6892982456140351 * 0.955 * (1 - 0.057435599999999996 / BMT) / 150
            If 1.06 - 0.15 / BMT <= 1 Then RIntCap = RIntCap * (1.06 - 0.15 / BMT)
            If BlockBearing(xcount, n) <= 150 Then
                If BlockBearing(xcount, n) / BMT > 60 Then
                    RIntCap = RIntCap * (0.75 + 0.011 * BlockBearing(xcount, n) / BMT)
                Else
                    RIntCap = RIntCap * (1 + 0.007 * BlockBearing(xcount, n) / BMT)
                End If
            Else
                If 150 / BMT > 60 Then
                    RIntCap = RIntCap * (0.75 + 1.65 / BMT)
                Else
                    RIntCap = RIntCap * (1 + 1.05 / BMT)
                End If
            End If
        End If

        ' The end support uses the end capacity and interior supports use the interior capacity,
        ' each reduced by PhiIntEndCont plus the HPPlusFac share of the accessory term.
        If n = 1 Then
            If BlockBearing(xcount, n) < 1 Then
                Allowable = 0.001
            Else
                Allowable = REndCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * REndAcc
            End If
        Else
            Allowable = RIntCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * RIntAcc
        End If
        ' Rib attachment adds the full accessory capacity when HPPlusEnds is 0, or when it is 1
        ' and HPPlusAllSpans is set for this layout. The bearing guard is repeated so a short end
        ' bearing still stays at 0.001.
        If RibAttach = 1 And (HPPlusEnds = 0 Or (HPPlusEnds = 1 And HPPlusAllSpans(xcount) = 1)) Then
            If n = 1 Then
                If BlockBearing(xcount, n) < 1 Then
                    Allowable = 0.001
                Else
                    Allowable += REndAcc * PhiIntEndCont
                End If
            Else
                Allowable += RIntAcc * PhiIntEndCont
            End If
        End If

        If Allowable >= Quantity Then
            FormworkDesignForm.txtReact2a(n).ForeColor = Color.Black
            Dim k = New Font(FormworkDesignForm.txtReact2a(n).Font.FontFamily.Name, FormworkDesignForm.txtReact2a(n).Font.Size, FontStyle.Regular) 'set normal
            FormworkDesignForm.txtReact2a(n).Font = k
            If StackdMatPos = 1 And WetConcRes = 0 Then
                If FormworkDesignForm.txtReactCap1(n).ForeColor <> Color.Red Then
                    FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Black
                    Dim l = New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Regular) 'set regular
                    FormworkDesignForm.txtReactCap1(n).Font = l
                Else
                    FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Red
                    Dim l = New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Bold) 'set bold
                    FormworkDesignForm.txtReactCap1(n).Font = l
                End If
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtReactCap2(n).ForeColor = Color.Black
                Dim l = New Font(FormworkDesignForm.txtReactCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap2(n).Font.Size, FontStyle.Regular) 'set regular
                FormworkDesignForm.txtReactCap2(n).Font = l
            End If
        Else
            ' On failure, Cap1 is turned red and bold regardless of mode before the mode-specific
            ' box is set.
            FormworkDesignForm.txtReact2a(n).ForeColor = Color.Red
            FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Red
            Dim k = New Font(FormworkDesignForm.txtReact2a(n).Font.FontFamily.Name, FormworkDesignForm.txtReact2a(n).Font.Size, FontStyle.Bold) 'set bold
            FormworkDesignForm.txtReact2a(n).Font = k
            Dim l = New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Bold) 'set bold
            FormworkDesignForm.txtReactCap1(n).Font = l
            If StackdMatPos = 1 And WetConcRes = 0 Then
                FormworkDesignForm.txtReactCap1(n).ForeColor = Color.Red
                Dim l2 = New Font(FormworkDesignForm.txtReactCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap1(n).Font.Size, FontStyle.Bold) 'set bold
                FormworkDesignForm.txtReactCap1(n).Font = l2
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtReactCap2(n).ForeColor = Color.Red
                Dim l2 = New Font(FormworkDesignForm.txtReactCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtReactCap2(n).Font.Size, FontStyle.Bold) 'set bold
                FormworkDesignForm.txtReactCap2(n).Font = l2
            End If
            SupportOK(n) = 0

            FmwkFail(xcount, n) &= "ReacLHS2a,"
            FmwkFail(xcount, n - 1) &= "ReacRHS2a,"
        End If

        FormworkDesignForm.txtReact2a(n).Text = Int(ReactionLHS2a(xcount, n) * 100 + 0.5) / 100
        If StackdMatPos = 1 And WetConcRes = 0 Then
            ' The displayed limit includes any rib-attachment term added above.
            FormworkDesignForm.txtReactCap1(n).Text = Int(Allowable * 100 + 0.5) / 100
        ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
            FormworkDesignForm.txtReactCap2(n).Text = Int(Allowable * 100 + 0.5) / 100
        End If
233:

        ' Interaction ratio equal to -moment/moment capacity + FactorReac*reaction/reaction
        ' capacity. It divides by the reaction-step Allowable, so it must stay after that step.
        ' E.g. moment -1.0 over 2.125 gives 0.4706; FactorReac 0.5 with reaction 3 over 6 gives
        ' 0.25; the sum is 0.72. A 0.001 end capacity makes this ratio very large.
        MomReac2a(xcount, n) = -NegMomLHS2a(xcount, n) / (MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MNegAcc) + FactorReac * ReactionLHS2a(xcount, n) / Allowable

        ' Allowable now holds the constant limit for the ratio and is shown as the capacity below.
        Allowable = ConstNegmomReac

        If Allowable >= MomReac2a(xcount, n) Then
            FormworkDesignForm.txtMomReac2a(n).ForeColor = Color.Black
            Dim n1 = New Font(FormworkDesignForm.txtMomReac2a(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReac2a(n).Font.Size, FontStyle.Regular) 'set Regular
            FormworkDesignForm.txtMomReac2a(n).Font = n1
            If StackdMatPos = 1 And WetConcRes = 0 Then
                If FormworkDesignForm.txtMomReacCap1(n).ForeColor <> Color.Red Then
                    FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Black
                    Dim n2 = New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Regular) 'set Regular
                    FormworkDesignForm.txtMomReacCap1(n).Font = n2
                Else
                    FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Red
                    Dim n2 = New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Bold) 'set bold
                    FormworkDesignForm.txtMomReacCap1(n).Font = n2
                End If
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtMomReacCap2(n).ForeColor = Color.Black
                Dim n2 = New Font(FormworkDesignForm.txtMomReacCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap2(n).Font.Size, FontStyle.Regular) 'set Regular
                FormworkDesignForm.txtMomReacCap2(n).Font = n2
            End If
        Else
            FormworkDesignForm.txtMomReac2a(n).ForeColor = Color.Red
            ' Cap1 is forced red and bold on failure whatever the mode, as in the reaction step.
            FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Red
            Dim n1 = New Font(FormworkDesignForm.txtMomReac2a(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReac2a(n).Font.Size, FontStyle.Bold) 'set bold
            FormworkDesignForm.txtMomReac2a(n).Font = n1
            Dim n2 = New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Bold) 'set bold
            FormworkDesignForm.txtMomReacCap1(n).Font = n2
            If StackdMatPos = 1 And WetConcRes = 0 Then
                FormworkDesignForm.txtMomReacCap1(n).ForeColor = Color.Red
                Dim n3 = New Font(FormworkDesignForm.txtMomReacCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap1(n).Font.Size, FontStyle.Bold)
                FormworkDesignForm.txtMomReacCap1(n).Font = n3
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtMomReacCap2(n).ForeColor = Color.Red
                Dim n3 = New Font(FormworkDesignForm.txtMomReacCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtMomReacCap2(n).Font.Size, FontStyle.Bold) 'set bold
                FormworkDesignForm.txtMomReacCap2(n).Font = n3
            End If
            SupportOK(n) = 0

            FmwkFail(xcount, n) &= "MomReacLHS2a,"
            FmwkFail(xcount, n - 1) &= "MomReacRHS2a,"
        End If

        FormworkDesignForm.txtMomReac2a(n).Text = Int(MomReac2a(xcount, n) * 100 + 0.5) / 100
        If StackdMatPos = 1 And WetConcRes = 0 Then
            FormworkDesignForm.txtMomReacCap1(n).Text = Int(Allowable * 100 + 0.5) / 100
        ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
            FormworkDesignForm.txtMomReacCap2(n).Text = Int(Allowable * 100 + 0.5) / 100
        End If

        ' Design shear at the support is the larger of the left-end shear of span n and the
        ' right-end shear of span n-1; support 1 only has the former.
        MaxShear2a(xcount, n) = ShearLHS2a(xcount, n)
        If n > 1 Then
            If ShearRHS2a(xcount, n - 1) > ShearLHS2a(xcount, n) Then
                MaxShear2a(xcount, n) = ShearRHS2a(xcount, n - 1)
            End If
        End If

        ' Sum of squared utilisation ratios, so the sign of the moment drops out. E.g. moment
        ' ratio 0.4706 and shear 1.2 over capacity 2 give 0.2215 + 0.36 = 0.58.
        Quantity = System.Math.Pow(NegMomLHS2a(xcount, n) / (MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MNegAcc), 2) + System.Math.Pow(MaxShear2a(xcount, n) / (SFCap * PhiIntEndCont), 2)

        ' Constant limit for the squared-ratio sum, written to txtMomShearCap1 below.
        Allowable = ConstNegmomShear

        If Allowable >= Quantity Then
            FormworkDesignForm.txtShear2a(n).ForeColor = Color.Black
            Dim h = New Font(FormworkDesignForm.txtShear2a(n).Font.FontFamily.Name, FormworkDesignForm.txtShear2a(n).Font.Size, FontStyle.Regular) 'set regular
            FormworkDesignForm.txtShear2a(n).Font = h
            FormworkDesignForm.txtMomShear2a(n).ForeColor = Color.Black
            Dim i = New Font(FormworkDesignForm.txtMomShear2a(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShear2a(n).Font.Size, FontStyle.Regular) 'set regular
            FormworkDesignForm.txtMomShear2a(n).Font = i
            ' This step uses Cap1 in every mode, and a box already red from earlier stays red and
            ' bold even when this check passes.
            If FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Red Then
                FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Red
                Dim j = New Font(FormworkDesignForm.txtMomShearCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n).Font.Size, FontStyle.Bold) 'set bold
                FormworkDesignForm.txtMomShearCap1(n).Font = j
            Else
                FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Black
                Dim j = New Font(FormworkDesignForm.txtMomShearCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n).Font.Size, FontStyle.Regular) 'set regular
                FormworkDesignForm.txtMomShearCap1(n).Font = j
            End If
        Else
            ' Failure marks the shear value, the ratio and its limit red and bold.
            FormworkDesignForm.txtShear2a(n).ForeColor = Color.Red
            FormworkDesignForm.txtMomShear2a(n).ForeColor = Color.Red
            FormworkDesignForm.txtMomShearCap1(n).ForeColor = Color.Red
            Dim h = New Font(FormworkDesignForm.txtShear2a(n).Font.FontFamily.Name, FormworkDesignForm.txtShear2a(n).Font.Size, FontStyle.Bold) 'set bold
            FormworkDesignForm.txtShear2a(n).Font = h
            Dim j = New Font(FormworkDesignForm.txtMomShearCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShearCap1(n).Font.Size, FontStyle.Bold) 'set bold
            FormworkDesignForm.txtMomShearCap1(n).Font = j
            Dim i = New Font(FormworkDesignForm.txtMomShear2a(n).Font.FontFamily.Name, FormworkDesignForm.txtMomShear2a(n).Font.Size, FontStyle.Bold) 'set bold
            FormworkDesignForm.txtMomShear2a(n).Font = i

            SupportOK(n) = 0

            FmwkFail(xcount, n) &= "MomShearLHS2a,"
            FmwkFail(xcount, n - 1) &= "MomShearRHS2a,"
        End If

        FormworkDesignForm.txtShear2a(n).Text = Int(MaxShear2a(xcount, n) * 100 + 0.5) / 100
        ' Recomputes the same squared-ratio sum as Quantity, rounded to two decimals for display.
        FormworkDesignForm.txtMomShear2a(n).Text = Int((System.Math.Pow(NegMomLHS2a(xcount, n) / (MNegCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MNegAcc), 2) + System.Math.Pow(MaxShear2a(xcount, n) / (SFCap * PhiIntEndCont), 2)) * 100 + 0.5) / 100
        FormworkDesignForm.txtMomShearCap1(n).Text = Int(ConstNegmomShear * 100 + 0.5) / 100
        Exit Sub
ErrHandler:     'User hit Cancel button
        ' Cancel is detected by comparing the error message text, and the routine then exits with
        ' partial updates kept.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        ElseIf Err.Number = 7 Then 'Out of Memory error
            msg = MsgBox("Out of memory. Please wait", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
            ' Resume retries the statement that raised the error.
            Resume
        Else 'All other errors.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' Any other error is reported, the project is saved, and the routine ends without the
            ' remaining checks.
            SaveProject()
        End If
    End Sub
End Module
