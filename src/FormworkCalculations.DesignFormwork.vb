Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module FormworkCalculations

    Public Sub DesignFormworkBS()

    End Sub
    ''' <summary>
    ''' Designs block XCount on FormworkDesignForm (made and loaded here when there is none), with
    ''' the deck capacities the audit trail prints for AS: span deflections, positive moments and
    ''' the stage I, IIa and IIb support checks. DesignOK(XCount) is 0 when any check fails.
    ''' </summary>
    Public Sub DesignFormwork()
        Dim n, S, k As Short
        Dim Limit As Double
        If DesignStandard <> "AS" Then
            DesignFormworkBS()
            Exit Sub
        End If
        On Error GoTo BadData
        If FormworkDesignForm Is Nothing Then
            InitializeFormworkDesign = False
            FormworkDesignForm = New FormworkDesign
            FormworkDesignForm.FormworkDesign_Load(FormworkDesignForm, New System.EventArgs())
        End If
        S = SpansInBlock(XCount)

        'Capacities for the deck thickness: stage I (stacked material) and stage II
        k = Array.IndexOf(New Double() {0.6, 0.75, 0.9, 1}, BMT)
        If k >= 0 Then
            MPosCap = (New Single() {2.2804878, 3.96, 5.71, 6.72})(k)
            MNegCap = (New Single() {3.293, 5.75, 7.08, 7.98})(k)
            SFCap = (New Single() {31.144, 38.93, 65.98, 81.78})(k)
            SFCapStackdMat = SFCap
            If StackdMatPos = 0 Or StackdMatPos = 1 Then
                MPosCapStackdMat = MPosCap
                MNegCapStackdMat = MNegCap
            Else
                MPosCapStackdMat = (New Single() {2.2804878, 2.85, 4.11, 5.2})(k)
                MNegCapStackdMat = (New Single() {3.293, 3, 4.25, 5.75})(k)
            End If
            If WetConcRes = 1 Then
                MPosCap = (New Single() {2.496, 3.9, 5.17, 6.3})(k)
                MNegCap = -83.8969 * BMT ^ 2 + 165.781 * BMT - 74.0942
            End If
        End If
        If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
            MPosCapStackdMat = MPosCapStackdMat + MPosAcc
            MNegCapStackdMat = MNegCapStackdMat + MNegAcc
            MPosCap = MPosCap + MPosAcc
            MNegCap = MNegCap + MNegAcc
        End If
        PhiPosCapStackdMat = 0.82
        PhiPosCap = IIf(WetConcRes = 1, 1, 0.82)
        ConstNegmomReacStackdMat = 1.2
        ConstNegmomReac = IIf(WetConcRes = 1, 1.39, 1.2)
        FactorReac = IIf(WetConcRes = 1, 1.07, 1.2)
        ConstNegmomShear = 1

        DesignOK(XCount) = 1
        For n = 0 To S
            FmwkOK(XCount, n) = 1
            FmwkFail(XCount, n) = ""
            SupportOK(n + 1) = 1
        Next n

        With FormworkDesignForm
            'Columns past the block's spans and supports are hidden and no figure of another block is left
            For n = 1 To 11
                For Each c As System.Windows.Forms.Control() In New System.Windows.Forms.Control()() {.lblBlockSupportNo, .txtNegMom1, .txtNegMom2a, .txtNegMom2b, .txtNegMomCap1, .txtNegMomCap2, .txtReact1, .txtReact2a, .txtReact2b, .txtReactCap1, .txtReactCap2, .txtMomReac1, .txtMomReac2a, .txtMomReac2b, .txtMomReacCap1, .txtMomReacCap2, .txtShear1, .txtShear2a, .txtShear2b, .txtMomShear1, .txtMomShear2a, .txtMomShear2b, .txtMomShearCap1}
                    If c(n) IsNot Nothing Then c(n).Visible = n <= S + 1 : c(n).Text = ""
                Next
                If n <= 10 Then
                    For Each c As System.Windows.Forms.Control() In New System.Windows.Forms.Control()() {.lblSpanNo, .lblBlockSpanNo, .lblBlockSpan, .lblBlockSlabDepth, .lblSpanDesignOK, .txtDef, .txtAllowDef, .txtPosMom1, .txtPosMom2a, .txtPosMom2b, .txtPosMomCap1, .txtPosMomCap2}
                        If c(n) IsNot Nothing Then c(n).Visible = n <= S : c(n).Text = ""
                    Next
                End If
            Next n

            'Serviceability: the rib deflection both ways must stay under span / deflection limit
            For n = 1 To S
                Limit = BlockSpan(XCount, n) / FmwkDefLimit(OriginalSpanNo(XCount, n))
                .txtDef(n).Text = Int(MaxDef(XCount, n) * 100 + 0.5) / 100
                .txtAllowDef(n).Text = Int(Limit * 100 + 0.5) / 100
                If Limit > System.Math.Abs(MinDef(XCount, n)) And Limit > System.Math.Abs(MaxDef(XCount, n)) Then
                    .txtDef(n).ForeColor = System.Drawing.Color.Black
                Else
                    .txtDef(n).ForeColor = System.Drawing.Color.Red
                    DesignOK(XCount) = 0
                    FmwkOK(XCount, n) = 0
                    FmwkFail(XCount, n) = FmwkFail(XCount, n) & "Def,"
                End If
            Next n

            DesignFmwkPosMom(XCount)

            For n = 1 To S
                'Ribbing at the block ends only: the support increment rule of the audit trail
                HPPlusFac = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n = 1 Or n = 2 Or n = S Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = S - 1 And BlockSupportWidth(XCount, S + 1) = 0 Or _
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then HPPlusFac = 1
                    If n >= 3 Then
                        If BlockSupIntEndCont(XCount, n - 1) = 1 Then HPPlusFac = 1
                    End If
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                Designfmwkstage1(XCount, n)
                Designfmwkstage2a(XCount, n)
                Designfmwkstage2b(XCount, n)
            Next n

            For n = 1 To S + 1
                'A failing support fails the block and the spans either side of it (AddProp props those)
                If SupportOK(n) = 0 Then
                    DesignOK(XCount) = 0
                    FmwkOK(XCount, n - 1) = 0
                    If n <= S Then FmwkOK(XCount, n) = 0
                End If
                .lblBlockSupportNo(n).Text = n
                If n <= S Then
                    .lblSpanNo(n).Text = OriginalSpanNo(XCount, n) & " (" & NoofProps(OriginalSpanNo(XCount, n)) & ")"
                    .lblBlockSpanNo(n).Text = n
                    .lblBlockSpan(n).Text = Int(BlockSpan(XCount, n) + 0.5)
                    .lblBlockSlabDepth(n).Text = BlockSlabDepth(XCount, n)
                    If FmwkOK(XCount, n) = 1 And FmwkFail(XCount, n) = "" Then
                        .lblSpanDesignOK(n).Text = "OK"
                        .lblSpanDesignOK(n).ForeColor = System.Drawing.Color.Black
                    Else
                        .lblSpanDesignOK(n).Text = "NOT OK"
                        .lblSpanDesignOK(n).ForeColor = System.Drawing.Color.Red
                    End If
                End If
            Next n
            .LblDesignResult.Visible = True
            .LblDesignResult.Text = IIf(DesignOK(XCount) = 1, "Design OK", "Design NOT OK")
            .LblDesignResult.ForeColor = IIf(DesignOK(XCount) = 1, System.Drawing.Color.Black, System.Drawing.Color.Red)
        End With
        Exit Sub

BadData:
        If VB.Left(Err.Description, 20) = "Cancel was selected." Then Exit Sub
        MsgBox(VB.ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
    ''' <summary>
    ''' Runs three positive-moment checks on every span of block xcount and colours the result
    ''' boxes. A failure only ever clears DesignOK(xcount) and FmwkOK(xcount, n) and appends to
    ''' FmwkFail. Nothing here sets them back to passing, so the caller must reset them before a new
    ''' run.
    ''' </summary>
    Public Sub DesignFmwkPosMom(ByRef xcount As Object)

        Dim FMNoFSpans As Short

        ' Any runtime error in the loop, including an index out of range in the block or span
        ' arrays, jumps to BadData.
        On Error GoTo BadData

        ' Zero spans skips the loop, and no flags change.
        FMNoFSpans = SpansInBlock(xcount)

        For n = 1 To (FMNoFSpans)

            'set hpplusfac factor
            HPPlusFac = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(xcount) = 0 Then
                ' And binds tighter than Or. This passes for the first or last span, the second
                ' span when support 1 has zero width, the second-last span when the last support
                ' has zero width, or a span with an interior end-continuity support at either end.
                ' VB's Or does not short-circuit, so BlockSupIntEndCont(xcount, n + 1) is read for
                ' every span. Support entries must therefore run to SpansInBlock + 1.
                If n = 1 Or n = SpansInBlock(xcount) Or n = 2 And _
                BlockSupportWidth(xcount, 1) = 0 Or n = (SpansInBlock(xcount) - 1) And _
                BlockSupportWidth(xcount, SpansInBlock(xcount) + 1) = 0 Or _
                BlockSupIntEndCont(xcount, n) = 1 Or BlockSupIntEndCont(xcount, (n + 1)) = 1 Then
                    HPPlusFac = 1
                End If
            End If

            ' Span n lies between supports n and n + 1. The 0.85 reduction applies when either of
            ' those supports has interior end continuity.
            If IntEndContinuity = 1 And HPPlusExtra = 1 Then
                'reduce PhiIntEndCont
                If BlockSupIntEndCont(xcount, n) = 1 Or BlockSupIntEndCont(xcount, (n + 1)) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
            Else
                PhiIntEndCont = 1
            End If

            'Check positive moment
            'Allowable moment now includes progressive loading stacked mat. effect
            'Text boxes changed to show MposCapStackdMat for stacked matting option - otherwise show MPosCap
            'Copy stacked mat info to MposCap labels
            Quantity = PosMom1(xcount, n)
            ' PhiIntEndCont scales both the base and the bonus term. For example, with capacity
            ' 10, PhiIntEndCont 0.85, HPPlusFac 1, MPosAcc 2 and phi 0.9, the result is (8.5 +
            ' 1.7) * 0.9 = 9.18. With HPPlusFac 0 it is 7.65.
            Allowable = (MPosCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCapStackdMat

            ' Equality counts as a pass.
            If Allowable >= Quantity Then 'OK
                FormworkDesignForm.txtPosMom1(n).ForeColor = System.Drawing.Color.Black
                FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Black
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom1(n).Font.Size, System.Drawing.FontStyle.Regular)
                FormworkDesignForm.txtPosMom1(n).Font = fthis1
                Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Regular)
                FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1

            Else 'Fail
                'set font to Red
                FormworkDesignForm.txtPosMom1(n).ForeColor = System.Drawing.Color.Red
                FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom1(n).Font.Size, System.Drawing.FontStyle.Bold)
                FormworkDesignForm.txtPosMom1(n).Font = fthis1
                Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1
                DesignOK(xcount) = 0
                FmwkOK(xcount, n) = 0
                ' Tags are comma-terminated and accumulate, so one span can read
                ' "Posmom1,Posmom2b,".
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "Posmom1,"
            End If

            ' This rounds to two decimals with halves going up, so 3.456 shows as 3.46.
            FormworkDesignForm.txtPosMom1(n).Text = (Int(PosMom1(xcount, n) * 100.0# + 0.5) / 100.0#)
            'positive moment cap - update

            FormworkDesignForm.txtPosMomCap1(n).Text = (Int((MPosCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCapStackdMat * 100.0! + 0.5) / 100.0#)

            'check positive moment at support 1 against positive moment capacity between supports 1 and 2
            'Only for simple spans, cantilever and essentially simple spans

            Quantity = PosMom2a(xcount, n)
            ' Same form as the first check, but it uses the plain capacity and its own phi.
            Allowable = (MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap

            If Allowable >= Quantity Then 'OK

                FormworkDesignForm.txtPosMom2a(n).ForeColor = System.Drawing.Color.Black
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom2a(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom2a(n).Font.Size, System.Drawing.FontStyle.Regular)
                FormworkDesignForm.txtPosMom2a(n).Font = fthis1

                'Set positive moment capacity font (if positive moment has not been calculated)
                If StackdMatPos = 1 And WetConcRes = 0 Then
                    ' This reads the colour the first check left this iteration. A pass here must
                    ' not clear a failure already shown, so the first check has to run before this
                    ' one.
                    If FormworkDesignForm.txtPosMomCap1(n).ForeColor <> System.Drawing.Color.Red Then
                        FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Black
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Regular)
                        FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1
                    Else
                        FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                        FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1

                    End If
                ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                    FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Black
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Regular)
                    FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1
                End If
            Else 'Fail
                ''set font to red
                FormworkDesignForm.txtPosMom2a(n).ForeColor = System.Drawing.Color.Red
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom2a(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom2a(n).Font.Size, System.Drawing.FontStyle.Bold)
                FormworkDesignForm.txtPosMom2a(n).Font = fthis1

                'set font to red for positive moment capacity between supports
                If StackdMatPos = 1 And WetConcRes = 0 Then
                    FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                    FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1
                ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                    FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Red
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Bold)
                    FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1
                End If

                DesignOK(xcount) = 0
                FmwkOK(xcount, n) = 0
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "Posmom2a,"
            End If

            FormworkDesignForm.txtPosMom2a(n).Text = (Int(PosMom2a(xcount, n) * 100.0# + 0.5) / 100.0#)
            ''positive moment cap - update

            If StackdMatPos = 1 And WetConcRes = 0 Then
                ' In this mode the stacked-mat figure written above is replaced by this
                ' plain-capacity value.
                FormworkDesignForm.txtPosMomCap1(n).Text = (Int((MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap * 100.0! + 0.5) / 100.0#)
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtPosMomCap2(n).Text = (Int((MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap * 100.0! + 0.5) / 100.0#)

            End If

            'Wet Concrete Resistance
            'check positive moment between supports 1 and 2
            Quantity = PosMom2b(xcount, n)
            Allowable = (MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap

            If Allowable >= Quantity Then 'OK
                FormworkDesignForm.txtPosMom2b(n).ForeColor = System.Drawing.Color.Black
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom2b(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom2b(n).Font.Size, System.Drawing.FontStyle.Regular)
                FormworkDesignForm.txtPosMom2b(n).Font = fthis1

                'Set positive moment capacity font (if not failed in positive moment check 1)
                If StackdMatPos = 1 And WetConcRes = 0 Then

                    ' Red here can come from the first check or the 2a check for this span, so a
                    ' pass keeps it red.
                    If FormworkDesignForm.txtPosMomCap1(n).ForeColor <> System.Drawing.Color.Red Then
                        FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Black
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Regular)
                        FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1

                    Else
                        FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                        FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1

                    End If
                ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                    ' txtPosMomCap2 is only written by the 2a and 2b checks, so red here means 2a
                    ' failed for this span.
                    If FormworkDesignForm.txtPosMomCap2(n).ForeColor <> System.Drawing.Color.Red Then
                        FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Black
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Regular)
                        FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1
                    Else
                        FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Red
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Bold)
                        FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1
                    End If
                End If

            Else 'Fail
                ''set font to red
                FormworkDesignForm.txtPosMom2b(n).ForeColor = System.Drawing.Color.Red
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom2b(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom2b(n).Font.Size, System.Drawing.FontStyle.Bold)
                FormworkDesignForm.txtPosMom2b(n).Font = fthis1

                'set font to red for positive moment capacity between supports
                If StackdMatPos = 1 And WetConcRes = 0 Then
                    FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                    FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1
                ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                    FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Red
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Bold)
                    FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1

                End If

                DesignOK(xcount) = 0
                FmwkOK(xcount, n) = 0
                ' A span can fail here even after passing 2a, since the quantity differs while the
                ' allowable value is the same.
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "Posmom2b,"
            End If

            FormworkDesignForm.txtPosMom2b(n).Text = (Int(PosMom2b(xcount, n) * 100.0# + 0.5) / 100.0#)
            'positive moment cap - update
            If StackdMatPos = 1 And WetConcRes = 0 Then
                FormworkDesignForm.txtPosMomCap1(n).Text = (Int((MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap * 100.0! + 0.5) / 100.0#)
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtPosMomCap2(n).Text = (Int((MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap * 100.0! + 0.5) / 100.0#)
            End If

        Next n
        Exit Sub

BadData:

        ' The phrase is exactly 20 characters long, so the whole message must match. A cancel
        ' leaves quietly with the remaining spans unchecked.
        If VB.Left(Err.Description, 20) = "Cancel was selected." Then Exit Sub

        If Err.Number = 7 Then
            'Memory is insufficient, or too many print regions have been defined, or there are nested objects.
            Dim responsex As Integer
            msg = ("Out of memory. Please wait")
            responsex = MsgBox(msg, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            ' Resume re-runs the statement that raised the error. The message therefore appears
            ' again each time memory is still short.
            Resume
        End If

        ' For any other error, the remaining spans are not checked and the project is saved before
        ' leaving.
        MsgBox(VB.ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub


    ''' <summary>
    ''' Shows FormworkAnalOutputForm (made when there is none) with block XCount drawn: the
    ''' deflected shape and support reactions under the serviceability load, then for stages I,
    ''' IIa and IIb the limit state loads, support and span moments (and the 3kPa heap in IIb).
    ''' </summary>
    Public Sub DrawOutputFmwk()
        On Error GoTo BadData
        If FormworkAnalOutputForm Is Nothing Then FormworkAnalOutputForm = New FormworkAnalOutput
        CurrentForm = CurrentFormEnum.FormworkAnalysisResults
        With FormworkAnalOutputForm
            .Show()
            .lblCurrentSpan.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
            .LblDesignResult.Visible = True
            .LblDesignResult.Text = IIf(DesignOK(XCount) = 1, "Design OK", "Design NOT OK")
            .LblDesignResult.ForeColor = IIf(DesignOK(XCount) = 1, System.Drawing.Color.Black, System.Drawing.Color.Red)
            DrawFmwkStage(.picDeflection, 0, "Deflected shape and support reactions due to serviceability load")
            DrawFmwkStage(.picStageI, 1, "Stage I - live load and stacked material load")
            DrawFmwkStage(.picStageIIa, 2, "Stage II - concrete load and live load of 1kPa")
            DrawFmwkStage(.picStageIIb, 3, "Stage II - concrete load and live load of 3kPa over 1.6m x 1.6m area")
        End With
        Exit Sub
BadData:
        If VB.Left(Err.Description, 20) = "Cancel was selected." Then Exit Sub
        MsgBox(VB.ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub DrawFmwkStage(ByVal pic As System.Windows.Forms.PictureBox, ByVal Stage As Short, ByVal Title As String)
        Dim bm As New Bitmap(pic.Width, pic.Height)
        Dim gr As Graphics = Graphics.FromImage(bm)
        Dim fnt As New Font("MS Sans Serif", 7)
        Dim S As Short = SpansInBlock(XCount)
        Dim Xs(11) As Single
        Dim Total, Sc, Yd, V, Big As Double
        Dim n, i As Short
        Dim NegL(,), NegR(,), Pos(,), LdL(,), LdR(,), LdP(,) As Double
        DrawGraphicArea(gr, New Rectangle(0, 0, bm.Width - 1, bm.Height - 1))
        gr.DrawString(Title, New Font("MS Sans Serif", 8, FontStyle.Bold), Brushes.Black, 10, 2)
        For n = 1 To S
            Total = Total + BlockSpan(XCount, n)
        Next n
        Sc = (pic.Width - 80) / Total
        Xs(1) = 40
        For n = 1 To S
            Xs(n + 1) = Xs(n) + BlockSpan(XCount, n) * Sc
        Next n
        Yd = pic.Height * IIf(Stage = 0, 0.4, 0.55)
        gr.DrawLine(New Pen(Color.Black, 2), Xs(1), CSng(Yd), Xs(S + 1), CSng(Yd))
        'Supports: a post and triangle for a permanent support, a T for a prop inside an original span
        For n = 1 To S + 1
            If n > 1 And n <= S AndAlso OriginalSpanNo(XCount, n - 1) = OriginalSpanNo(XCount, n) Then
                gr.DrawLine(New Pen(Color.Red, 2), Xs(n) - 6, CSng(Yd + 2), Xs(n) + 6, CSng(Yd + 2))
                gr.DrawLine(New Pen(Color.Red, 2), Xs(n), CSng(Yd + 2), Xs(n), CSng(Yd + 16))
            Else
                gr.DrawPolygon(New Pen(Color.Red, 2), New PointF() {New PointF(Xs(n), Yd + 2), New PointF(Xs(n) - 6, Yd + 12), New PointF(Xs(n) + 6, Yd + 12)})
            End If
        Next n
        If Stage = 0 Then
            For n = 1 To S
                If System.Math.Abs(MaxDef(XCount, n)) > Big Then Big = System.Math.Abs(MaxDef(XCount, n))
            Next n
            For n = 1 To S
                For i = 1 To 20
                    V = IIf(Big > 0, MaxDef(XCount, n) / Big * pic.Height * 0.2, 0)
                    gr.DrawLine(New Pen(Color.Black, 2), CSng(Xs(n) + (Xs(n + 1) - Xs(n)) * (i - 1) / 20), CSng(Yd + 4 * V * (i - 1) / 20 * (21 - i) / 20), _
                                CSng(Xs(n) + (Xs(n + 1) - Xs(n)) * i / 20), CSng(Yd + 4 * V * i / 20 * (20 - i) / 20))
                Next i
                gr.DrawString(Int(MaxDef(XCount, n) * 100 + 0.5) / 100 & "mm", fnt, Brushes.Black, (Xs(n) + Xs(n + 1)) / 2 - 15, CSng(Yd - 14))
            Next n
            For n = 1 To S + 1
                V = 0
                If n <= S Then V = ShearDefLHS(XCount, n)
                If n > 1 Then V = V + ShearDefRHS(XCount, n - 1)
                gr.DrawLine(New Pen(Color.Red, 2), Xs(n), CSng(Yd + 16), Xs(n), CSng(Yd + 34))
                gr.DrawString(Int(V * 100 + 0.5) / 100, fnt, Brushes.Red, Xs(n) - 12, CSng(Yd + 35))
            Next n
        Else
            Select Case Stage
                Case 1
                    NegL = NegMomLHS1 : NegR = NegMomRHS1 : Pos = PosMom1 : LdL = Load1SpanNegMomLHS : LdR = Load1SpanNegMomRHS : LdP = Load1SpanPosMom
                Case 2
                    NegL = NegMomLHS2a : NegR = NegMomRHS2a : Pos = PosMom2a : LdL = Load2aSpanNegMomLHS : LdR = Load2aSpanNegMomRHS : LdP = Load2aSpanPosMom
                Case Else
                    NegL = NegMomLHS2b : NegR = NegMomRHS2b : Pos = PosMom2b : LdL = Load2bSpanNegMomLHS : LdR = Load2bSpanNegMomRHS : LdP = Load2bSpanPosMom
            End Select
            For n = 1 To S
                V = System.Math.Max(LdP(XCount, n), System.Math.Max(LdL(XCount, n), LdR(XCount, n)))
                gr.DrawLine(New Pen(Color.FromArgb(128, 64, 0), 2), Xs(n) + 2, CSng(Yd - 22), Xs(n + 1) - 2, CSng(Yd - 22))
                gr.DrawString(Int(V * 100 + 0.5) / 100 & "kPa", fnt, New SolidBrush(Color.FromArgb(128, 64, 0)), (Xs(n) + Xs(n + 1)) / 2 - 15, CSng(Yd - 36))
                gr.DrawString(Int(Pos(XCount, n) * 100 + 0.5) / 100, fnt, New SolidBrush(Color.FromArgb(0, 192, 0)), (Xs(n) + Xs(n + 1)) / 2 - 10, CSng(Yd + 4))
            Next n
            For n = 1 To S + 1
                If n <= S Then V = NegL(XCount, n) Else V = NegR(XCount, S)
                gr.DrawString(Int(V * 100 + 0.5) / 100, fnt, Brushes.Blue, Xs(n) - 12, CSng(Yd + 18))
            Next n
            If Stage = 3 Then
                For n = 1 To S
                    V = Xs(1) + LoadPosition3kPaPosMom(XCount, n) * Sc
                    gr.DrawLine(New Pen(Color.Magenta, 2), CSng(V), CSng(Yd - 11), CSng(System.Math.Min(V + 1600 * Sc, Xs(S + 1))), CSng(Yd - 11))
                Next n
            End If
        End If
        pic.Image = bm
    End Sub

End Module
