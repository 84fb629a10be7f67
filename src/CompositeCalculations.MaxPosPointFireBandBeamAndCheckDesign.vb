' Works out where the positive moment peaks in a span and checks a finished composite slab design
' against its limits, using module-level arrays that the analysis fills in first.
' FindMaxPosPointFireBandBeam walks along span n from the support face, taking point loads off the
' shear. Each point where shear divided by the distributed load falls inside the current load
' interval is stored in PosMomPos, DeductPoints and AddPointMom, and NoofMaxPoints counts them.
' CheckDesign then runs, span by span, the moment, shear, deflection, mesh, fire reo and punching
' checks, and sets the result label on CompAnalOutputForm. Both routines depend on the globals
' being up to date for the current span and settings before they are called.
Partial Module CompositeCalculations

    ''' <summary>
    ''' Reads the global span index n, and LimitPos and LimitLoadValue up to MaxLimitsPos + 1. It
    ''' rebuilds the candidate list from zero on each call. Positions are taken from the support
    ''' face: LimitPos less half of SupportWidth(n), with the width scaled by 1/1000 to match
    ''' LimitPos.
    ''' </summary>
    Public Sub FindMaxPosPointFireBandBeam()
        On Error GoTo errHandler 'Error handler

        'Find maximum positive moment point for deflection calculations
        Dim i As Int16
        Dim VuTemp As Single
        Dim W2CTemp As Single
        Dim PointLoadTemp As Single
        Dim MomTemp As Single

        ' Resetting the count means entries left in PosMomPos, DeductPoints and AddPointMom from
        ' an earlier call are overwritten from index 1. Entries past the new count are no longer
        ' counted.
        NoofMaxPoints = 0
        ' Shear starts at PosShear1, with no point load deducted yet and no point-load moment.
        VuTemp = PosShear1
        PointLoadTemp = 0
        MomTemp = 0
        ' W2CTemp is divided into the reduced shear later. A zero W2C would make every VuTemp /
        ' W2C a division by zero in Single arithmetic.
        W2CTemp = CType(W2C, Single)
        ' Zero shear falls at x = V / w. The first candidate is kept only when it lies before the
        ' first limit position and that limit is past the support face. Example: PosShear1 = 30
        ' and W2C = 10 give x1 = 3. If the first limit is 4 from the face, 3 is stored as point 1
        ' with nothing deducted.
        If VuTemp / W2C <= LimitPos(1) - (SupportWidth(n) / 1000 / 2) And LimitPos(1) - (SupportWidth(n) / 2) / 1000 > 0 Then
            x1 = VuTemp / W2C
            NoofMaxPoints = NoofMaxPoints + 1
            PosMomPos(NoofMaxPoints) = x1
            DeductPoints(NoofMaxPoints) = 0
            AddPointMom(NoofMaxPoints) = 0
        End If
        ' Each pass checks whether the shear, after this entry's adjustment, reaches zero between
        ' LimitPos(i) and LimitPos(i + 1). The i + 1 index means LimitPos needs an entry past
        ' MaxLimitsPos.
        For i = 1 To MaxLimitsPos
            ' Values below 1000000 are treated as point loads. The two exact marker values 1000000
            ' and 2000000 take the branches below instead.
            If LimitLoadValue(i) < 1000000 Then
                ' A point load counts only if it lies past the support face and within the clear
                ' span between the faces of supports n and n + 1. Loads outside that range leave
                ' the shear, the load sum and the moment unchanged.
                If LimitPos(i) - (SupportWidth(n) / 2) / 1000 > 0 And LimitPos(i) - (SupportWidth(n) / 2) / 1000 <= (SpanLength(n) - SupportWidth(n) / 2 - SupportWidth(n + 1) / 2) / 1000 Then
                    VuTemp = VuTemp - LimitLoadValue(i)
                    PointLoadTemp = PointLoadTemp + LimitLoadValue(i)
                    ' Sums each counted load times its distance from the support face, so the
                    ' stored AddPointMom is the moment of all loads to the left of the candidate.
                    MomTemp = MomTemp + LimitLoadValue(i) * (LimitPos(i) - (SupportWidth(n) / 2) / 1000)
                    ' Example: PosShear1 = 30, W2C = 10 and a load of 5 at 2 from the face give
                    ' VuTemp = 25, so 25 / 10 = 2.5. If 2.5 is past 2 and not past the next limit,
                    ' point 2.5 is stored with DeductPoints = 5 and AddPointMom = 10.
                    If VuTemp / W2CTemp > LimitPos(i) - (SupportWidth(n) / 2) / 1000 And VuTemp / W2CTemp <= LimitPos(i + 1) - (SupportWidth(n) / 2) / 1000 Then
                        NoofMaxPoints = NoofMaxPoints + 1
                        PosMomPos(NoofMaxPoints) = VuTemp / W2CTemp
                        DeductPoints(NoofMaxPoints) = PointLoadTemp
                        AddPointMom(NoofMaxPoints) = MomTemp
                    End If
                End If
            ElseIf LimitLoadValue(i) = 1000000 Then
                ' At this marker the shear restarts from PosShear2, less the point loads already
                ' passed. The load sum and moment carry on unchanged, and only the zero-shear test
                ' is repeated for this interval.
                VuTemp = PosShear2 - PointLoadTemp
                W2CTemp = W2C
                If VuTemp / W2CTemp > LimitPos(i) - (SupportWidth(n) / 2) / 1000 And VuTemp / W2CTemp <= LimitPos(i + 1) - (SupportWidth(n) / 2) / 1000 Then
                    NoofMaxPoints = NoofMaxPoints + 1
                    PosMomPos(NoofMaxPoints) = VuTemp / W2CTemp
                    DeductPoints(NoofMaxPoints) = PointLoadTemp
                    AddPointMom(NoofMaxPoints) = MomTemp
                End If
            ElseIf LimitLoadValue(i) = 2000000 Then
                ' Same as the branch above, but the shear restarts from PosShear3.
                VuTemp = PosShear3 - PointLoadTemp
                W2CTemp = W2C
                If VuTemp / W2CTemp > LimitPos(i) - (SupportWidth(n) / 2) / 1000 And VuTemp / W2CTemp <= LimitPos(i + 1) - (SupportWidth(n) / 2) / 1000 Then
                    NoofMaxPoints = NoofMaxPoints + 1
                    PosMomPos(NoofMaxPoints) = VuTemp / W2CTemp
                    DeductPoints(NoofMaxPoints) = PointLoadTemp
                    AddPointMom(NoofMaxPoints) = MomTemp
                End If
            End If
        Next

        ' A normal finish leaves here so the handler below is not run.
        Exit Sub 'Exit sub if no errors
        'Error Handler =====================
errHandler:
        ' A runtime error whose message text is exactly "Cancel was selected." ends the routine
        ' silently. Any other error is shown, followed by an advice message, and then SaveProject
        ' is called.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            Exit Sub
        End If
        '====================================
    End Sub

    ''' <summary>
    ''' Each failed check clears ok. If CompAnalOutputForm is visible, it also sets the label to a
    ''' red "Design not OK" and leaves at once, so only the first failure is reported. When the form
    ''' is hidden, the checks carry on through every span and the label is not touched.
    ''' </summary>
    Public Sub CheckDesign()

        Dim AsecTemp As Single

        On Error GoTo errHandler 'Error handler

        Dim VucLHSTemp As Single
        Dim VucRHSTemp As Single
        Dim VucBandBeamLHSTemp As Single
        Dim VucBandBeamRHSTemp As Single

        ' ok and txtError build up check results along the way. txtError collects span numbers and
        ' a short tag for the check that failed.
        Dim ok As Boolean = True
        Dim txtError As String = ""

        'Check design moment higher than actual moment
        For i = 1 To NoofSpans
            txtError = txtError & i
            ' The positive moment must not exceed the capacity, with 0.001 of slack so values that
            ' are equal but rounded still pass.
            If PosMomCCS(i) <= PosMomCapCCS(i) + 0.001 Then
                'OK
            Else
                ok = False
                If CompAnalOutputForm.Visible Then
                    CompAnalOutputForm.LblDesignResult.Visible = True
                    CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                    CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                    txtError = txtError & "pos"
                    Exit Sub
                End If
            End If
            ' Negative moment is checked only for continuous slabs with negative reo area entered
            ' in NegReoArea(2). MomRedist = 0 takes the plain design moments and MomRedist = 1 the
            ' redistributed ones. The LHS demand of span i is negated before comparison, while the
            ' RHS demand of span i - 1 is compared as is.
            If NoofSpans > 1 Then 'if continuous
                If NegReoArea(2) > 0 Then 'if negative reo entered
                    'Check design neg moment higher than actual moment
                    If MomRedist = 0 And -MaxSlabDesNegMomLHS(i) <= MNegLHS(i) + 0.000001 And MaxSlabDesNegMomRHS(i - 1) <= MNegRHS(i - 1) + 0.000001 _
                        Or MomRedist = 1 And -MaxSlabDesNegMomRedistLHS(i) <= MNegLHS(i) + 0.000001 And MaxSlabDesNegMomRedistRHS(i - 1) <= MNegRHS(i - 1) + 0.000001 Then
                        'OK
                    Else
                        ok = False
                        If CompAnalOutputForm.Visible Then
                            CompAnalOutputForm.LblDesignResult.Visible = True
                            CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                            CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                            txtError = txtError & "negreo"
                            Exit Sub
                        End If
                    End If
                    ' With BandBeam = 1, the band beam negative moments are checked against the
                    ' band beam capacities, using the same redistribution choice.
                    If BandBeam = 1 Then
                        If MomRedist = 0 And -MaxBeamDesNegMomLHS(i) <= MNegBandBeamLHS(i) + 0.000001 And MaxBeamDesNegMomRHS(i - 1) <= MNegBandBeamRHS(i - 1) + 0.000001 _
                        Or MomRedist = 1 And -MaxBeamDesNegMomRedistLHS(i) <= MNegBandBeamLHS(i) + 0.000001 And MaxBeamDesNegMomRedistRHS(i - 1) <= MNegBandBeamRHS(i - 1) + 0.000001 Then
                            'OK
                        Else
                            ok = False
                            If CompAnalOutputForm.Visible Then
                                CompAnalOutputForm.LblDesignResult.Visible = True
                                CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                                CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                                txtError = txtError & "negreobm"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next

        'Check design shear stress higher than actual shear stress
        For i = 1 To NoofSpans
            txtError = txtError & i
            ' End supports have no neighbouring span. The first span's left shear capacity VucLHS,
            ' and the last span's right capacity below, must each exceed the design shear for the
            ' active MomRedist setting.
            If i = 1 Then
                If MomRedist = 0 And VucLHS(i) + 0.000001 > MaxSlabDesShearLHS(i) _
                Or MomRedist = 1 And VucLHS(i) + 0.000001 > MaxSlabDesShearRedistLHS(i) Then
                    'OK
                Else
                    ok = False
                    If CompAnalOutputForm.Visible Then
                        CompAnalOutputForm.LblDesignResult.Visible = True
                        CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                        CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                        txtError = txtError & "shr"
                        Exit Sub
                    End If
                End If
            End If
            ' With one span, i is both 1 and NoofSpans, so both end checks run for it.
            If i = NoofSpans Then
                If MomRedist = 0 And VucRHS(i) + 0.000001 > MaxSlabDesShearRHS(i) _
                Or MomRedist = 1 And VucRHS(i) + 0.000001 > MaxSlabDesShearRedistRHS(i) Then
                    'OK
                Else
                    ok = False
                    If CompAnalOutputForm.Visible Then
                        CompAnalOutputForm.LblDesignResult.Visible = True
                        CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                        CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                        txtError = txtError & "shr"
                        Exit Sub
                    End If
                End If
            End If
            If i > 1 Then
                ' At an interior support the LHS of span i and the RHS of span i - 1 meet. Only
                ' the side with the smaller margin (capacity minus design shear) is tested.
                VucLHSTemp = VucLHS(i)
                VucRHSTemp = VucRHS(i - 1)
                VucBandBeamLHSTemp = VucBandBeamLHS(i)
                VucBandBeamRHSTemp = VucBandBeamRHS(i - 1)
                Dim VucLHSDesTemp As Single = MaxSlabDesShearLHS(i)
                Dim VucRHSDesTemp As Single = MaxSlabDesShearRHS(i - 1)
                If MomRedist = 1 Then
                    VucLHSDesTemp = MaxSlabDesShearRedistLHS(i)
                    VucRHSDesTemp = MaxSlabDesShearRedistRHS(i - 1)
                End If

                ' Example: LHS 50 against 45 (margin 5) and RHS 60 against 58 (margin 2). Since 5
                ' < 2 is false, the RHS is tested: 60 + 0.000001 > 58 passes. The two MomRedist
                ' terms are the same here, because the design values were already picked above.
                If MomRedist = 0 And VucLHSTemp - VucLHSDesTemp < VucRHSTemp - VucRHSDesTemp _
                    Or MomRedist = 1 And VucLHSTemp - VucLHSDesTemp < VucRHSTemp - VucRHSDesTemp Then
                    If MomRedist = 0 And VucLHSTemp + 0.000001 > VucLHSDesTemp _
                        Or MomRedist = 1 And VucLHSTemp + 0.000001 > VucLHSDesTemp Then
                        'OK
                    Else
                        ok = False
                        If CompAnalOutputForm.Visible Then
                            CompAnalOutputForm.LblDesignResult.Visible = True
                            CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                            CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                            txtError = txtError & "shr"
                            Exit Sub
                        End If
                    End If
                Else
                    If MomRedist = 0 And VucRHSTemp + 0.000001 > VucRHSDesTemp _
                        Or MomRedist = 1 And VucRHSTemp + 0.000001 > VucRHSDesTemp Then
                        'OK
                    Else
                        ok = False
                        If CompAnalOutputForm.Visible Then
                            CompAnalOutputForm.LblDesignResult.Visible = True
                            CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                            CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                            txtError = txtError & "shr"
                            Exit Sub
                        End If
                    End If
                End If
                ' The band beam shear picks its side by the same smaller-margin rule, using the
                ' MaxSlabShear arrays chosen by MomRedist. The chosen side is then checked twice
                ' in a row.
                If BandBeam = 1 Then
                    If MomRedist = 0 And VucBandBeamLHSTemp - MaxSlabShearLHS(i) < VucBandBeamRHSTemp - MaxSlabShearRHS(i - 1) _
                        Or MomRedist = 1 And VucBandBeamLHSTemp - MaxSlabShearRedistLHS(i) < VucBandBeamRHSTemp - MaxSlabShearRedistRHS(i - 1) Then
                        If MomRedist = 0 And VucBandBeamLHSTemp + 0.000001 > MaxSlabShearLHS(i) _
                            Or MomRedist = 1 And VucBandBeamLHSTemp + 0.000001 > MaxSlabShearRedistLHS(i) Then
                            'OK
                        Else
                            ok = False
                            If CompAnalOutputForm.Visible Then
                                CompAnalOutputForm.LblDesignResult.Visible = True
                                CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                                CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                                txtError = txtError & "shr"
                                Exit Sub
                            End If
                        End If
                        If MomRedist = 0 And VucBandBeamLHSTemp + 0.000001 > MaxSlabShearLHS(i) _
                            Or MomRedist = 1 And VucBandBeamLHSTemp + 0.000001 > MaxSlabShearRedistLHS(i) Then
                            'OK
                        Else
                            ok = False
                            If CompAnalOutputForm.Visible Then
                                CompAnalOutputForm.LblDesignResult.Visible = True
                                CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                                CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                                txtError = txtError & "shr"
                                Exit Sub
                            End If
                        End If
                    Else
                        If MomRedist = 0 And VucBandBeamRHSTemp + 0.000001 > MaxSlabShearRHS(i - 1) _
                            Or MomRedist = 1 And VucBandBeamRHSTemp + 0.000001 > MaxSlabShearRedistRHS(i - 1) Then
                            'OK
                        Else
                            ok = False
                            If CompAnalOutputForm.Visible Then
                                CompAnalOutputForm.LblDesignResult.Visible = True
                                CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                                CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                                txtError = txtError & "shr"
                                Exit Sub
                            End If
                        End If
                        If MomRedist = 0 And VucBandBeamRHSTemp + 0.000001 > MaxSlabShearRHS(i - 1) _
                            Or MomRedist = 1 And VucBandBeamRHSTemp + 0.000001 > MaxSlabShearRedistRHS(i - 1) Then
                            'OK
                        Else
                            ok = False
                            If CompAnalOutputForm.Visible Then
                                CompAnalOutputForm.LblDesignResult.Visible = True
                                CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                                CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                                txtError = txtError & "shr"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            'Check design deflection higher than actual deflection
            If Math.Abs(SlabDeflection(i)) > SpanLength(i) / SlabDefLimit(i) _
                Or Math.Abs(MaxSlabDef(i)) > SpanLength(i) / SlabDefLimit(i) _
                Or Math.Abs(MinSlabDef(i)) > SpanLength(i) / SlabDefLimit(i) Then
                ok = False
                If CompAnalOutputForm.Visible Then
                    CompAnalOutputForm.LblDesignResult.Visible = True
                    CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                    CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                    txtError = txtError & "def"
                    Exit Sub
                End If
            End If
            ' The deflection limit is span over SlabDefLimit. For example, 6000 / 250 gives 24.
            ' The earlier check has no slack; this moment check and the combined one below allow
            ' 0.000001.
            If PosMomDefCCS(i) <= PosMomDefCapCCS(i) + 0.000001 Then
                'OK
            Else
                ok = False
                If CompAnalOutputForm.Visible Then
                    CompAnalOutputForm.LblDesignResult.Visible = True
                    CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                    CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                    txtError = txtError & "defmom"
                    Exit Sub
                End If
            End If

            ' This repeats the deflection and deflection-moment tests above with slack in one
            ' condition, so it fails only where they would already have failed.
            If Math.Abs(MaxSlabDef(i)) <= SpanLength(i) / SlabDefLimit(i) + 0.000001 _
                And Math.Abs(MinSlabDef(i)) <= SpanLength(i) / SlabDefLimit(i) + 0.000001 _
                And Math.Abs(SlabDeflection(i)) <= SpanLength(i) / SlabDefLimit(i) + 0.000001 _
                And PosMomDefCCS(i) <= PosMomDefCapCCS(i) + 0.000001 Then
                'OK
            Else
                ok = False
                If CompAnalOutputForm.Visible Then
                    CompAnalOutputForm.LblDesignResult.Visible = True
                    CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                    CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                    txtError = txtError & "def"
                    Exit Sub
                End If
            End If

            'Check mesh size in not less than actual mesh size
            If CrackControl = "Strong" Then
                ' Int takes the floor before one is added. For example, 178.4 becomes 179 and
                ' 179.0 becomes 180. If CrackControl matches none of the three names, AsecTemp
                ' keeps the previous span's value, or 0 on the first span.
                AsecTemp = Int(AsecStr(i) + 1)
            ElseIf CrackControl = "Moderate" Then
                AsecTemp = Int(AsecMod(i) + 1)
            ElseIf CrackControl = "Minor" Then
                AsecTemp = Int(AsecLt(i) + 1)
            End If
            ' For AS with the Amended standard and the Unrestrained method, the minor-crack area
            ' is used whatever CrackControl says.
            If DesignStandard = "AS" And Standard = "Amended" And CompDesMtd = "Unrestrained" Then
                AsecTemp = Int(AsecLt(i) + 1)
            End If

            ' A global ChosenMeshSize overrides the per-span choice. With neither set, the mesh
            ' check is skipped for that span.
            If ChosenMeshSize <> "" Or SpanMeshSize(i) <> "" Then
                If ChosenMeshSize <> "" And AsecTemp > ChosenMeshAreaPrim Then
                    ok = False
                    If CompAnalOutputForm.Visible Then
                        CompAnalOutputForm.LblDesignResult.Visible = True
                        CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                        CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                        txtError = txtError & "mesh"
                        Exit Sub
                    End If
                ElseIf ChosenMeshSize = "" And SpanMeshSize(i) <> "" Then
                    ' Looks up the span's mesh name and writes its areas into the global
                    ' ChosenMeshAreaPrim and ChosenMeshAreaSec, which later spans and other code
                    ' can see. A name that is not in the list leaves the previous areas in place.
                    If SpanMeshSize(i) = "SL62" Then
                        ChosenMeshAreaPrim = 141
                        ChosenMeshAreaSec = 141
                    End If
                    If SpanMeshSize(i) = "SL72" Then
                        ChosenMeshAreaPrim = 179
                        ChosenMeshAreaSec = 179
                    End If
                    If SpanMeshSize(i) = "SL82" Then
                        ChosenMeshAreaPrim = 227
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(i) = "SL92" Then
                        ChosenMeshAreaPrim = 290
                        ChosenMeshAreaSec = 290
                    End If
                    If SpanMeshSize(i) = "SL102" Then
                        ChosenMeshAreaPrim = 354
                        ChosenMeshAreaSec = 354
                    End If
                    If SpanMeshSize(i) = "RL718" Then
                        ChosenMeshAreaPrim = 358
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(i) = "RL818" Then
                        ChosenMeshAreaPrim = 454
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(i) = "RL918" Then
                        ChosenMeshAreaPrim = 581
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(i) = "RL1018" Then
                        ChosenMeshAreaPrim = 709
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(i) = "RL1118" Then
                        ChosenMeshAreaPrim = 899
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(i) = "RL1218" Then
                        ChosenMeshAreaPrim = 1112
                        ChosenMeshAreaSec = 227
                    End If
                    If SpanMeshSize(i) = "2 of RL1218" Then
                        ChosenMeshAreaPrim = 2224
                        ChosenMeshAreaSec = 454
                    End If
                    If SpanMeshSize(i) = "ARCN102" Then
                        ChosenMeshAreaPrim = 410
                        ChosenMeshAreaSec = 410
                    End If
                    If SpanMeshSize(i) = "ARCN101.5" Then
                        ChosenMeshAreaPrim = 545
                        ChosenMeshAreaSec = 545
                    End If
                    If SpanMeshSize(i) = "ARCN101" Then
                        ChosenMeshAreaPrim = 820
                        ChosenMeshAreaSec = 820
                    End If
                    If SpanMeshSize(i) = "2 of ARCN101" Then
                        ChosenMeshAreaPrim = 1640
                        ChosenMeshAreaSec = 1640
                    End If
                    If SpanMeshSize(i) = "3 of ARCN101" Then
                        ChosenMeshAreaPrim = 2460
                        ChosenMeshAreaSec = 2460
                    End If
                    ' Example: SL72 gives a primary area of 179. A required 178.4 rounds up to
                    ' 179, which is not above 179, so it passes; 179.0 becomes 180 and fails.
                    If AsecTemp > ChosenMeshAreaPrim Then
                        ok = False
                        If CompAnalOutputForm.Visible Then
                            CompAnalOutputForm.LblDesignResult.Visible = True
                            CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                            CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                            txtError = txtError & "mesh"
                            Exit Sub
                        End If
                    End If
                End If
            End If


            'Check design reo not less than actual reo
            If FERArea(i) > 0 Then
                ' The fire reo check applies only where FERArea is positive. Fire reo AstPosFire
                ' greater than the entered area fails.
                If AstPosFire(i) > FERArea(i) Then
                    ok = False
                    If CompAnalOutputForm.Visible Then
                        CompAnalOutputForm.LblDesignResult.Visible = True
                        CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                        CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                        txtError = txtError & "fire"
                        Exit Sub
                    End If
                End If
            End If

        Next

        'Check point load capacity
        If NoofPointloads > 0 Then
            Dim i As Integer
            Dim j As Integer
            Dim m As Integer
            ' Each wheel load adds one more punching-shear entry after the point loads. For
            ' example, 3 point loads with 1 wheel give m = 4 entries to check.
            m = NoofPointloads
            For i = 1 To NoofPointloads
                If Wheel(i) = True Then
                    m = m + 1
                End If
            Next
            ' MaxPunchShear(j) must not exceed VuPunchShear(j). These arrays need at least m
            ' entries.
            For j = 1 To m
                If MaxPunchShear(j) > VuPunchShear(j) Then
                    ok = False
                    If CompAnalOutputForm.Visible Then
                        CompAnalOutputForm.LblDesignResult.Visible = True
                        CompAnalOutputForm.LblDesignResult.ForeColor = Color.Red
                        CompAnalOutputForm.LblDesignResult.Text = "Design not OK"
                        txtError = txtError & "pun"
                        Exit Sub
                    End If
                End If
            Next
        End If

        ' With the form visible, reaching here means no check failed, since any failure would have
        ' left early. With the form hidden, the label is left as it was.
        If CompAnalOutputForm.Visible Then
            CompAnalOutputForm.LblDesignResult.Visible = True
            CompAnalOutputForm.LblDesignResult.ForeColor = Color.Black
            CompAnalOutputForm.LblDesignResult.Text = "Design OK"
        End If

        Exit Sub 'Exit sub if no errors
        'Error Handler =====================
errHandler:
        ' Same handling as in FindMaxPosPointFireBandBeam: a cancel returns quietly, and any other
        ' error is shown and followed by SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            Exit Sub
        End If
        '====================================
    End Sub


End Module
