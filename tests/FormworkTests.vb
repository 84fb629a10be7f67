' Formwork input, analysis, results summary, block detail and formwork design.
Public Class FormworkTests
    Implements IDisposable

    ' Open forms close, as in SeeDetail (questions answered No): no state is left.
    Public Sub Dispose() Implements IDisposable.Dispose
        MessagesOf(Sub()
                       For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                           f.Enabled = True
                           For Each c As Control In f.Controls : c.CausesValidation = False : Next
                           f.Close()
                       Next
                   End Sub, answer:=DialogResult.No)
        SpanInformationForm = Nothing : InitializeSpanInformation = False
    End Sub

    ' A 3-span project as the span screen leaves it: 3000, 3600 and 3000 mm on 200 mm supports,
    ' the decking ending (70 mm past the centre line each side) at support 3: two blocks.
    Private Sub NewProject(Optional spans As Action = Nothing)
        Dispose()
        InitializeFormworkInput = False : ProvProp = 0
        SpanInformationForm = New SpanInformation
        SpanInformationForm.Show()
        NoofSpans = 3 : ProjectName = "Job5" : DesignStandard = "AS" : BMT = 1 : FrameType = "Steel"
        RibAttach = 0 : HPPlusEnds = 0 : HPPlusExtra = 0 : IntEndContinuity = 0 : BandBeam = 0 : PropWidth = 0
        ExistingProject = 0 : NewFmwkInfo = 1 : FormstartFmwkInfo = 0 : MoveProps = False : SavedProps = False : StackdMatPos = 1 : WetConcRes = 0
        For n = 0 To 4
            SupportWidth(n) = 200 : IntEndSup(n) = 0
            RHSDeckEnd(n) = If(n = 2, 1, 0) : RHSDeckOverhang(n) = If(n = 2, 70, 0) : LHSDeckOverhang(n) = If(n = 3, 70, 0)
            SpanLength(n) = If(n = 2, 3600, 3000) : SlabDepth(n) = 150
        Next
        If spans IsNot Nothing Then spans()
        FormworkInputForm = New FormworkInput
        FormworkInputForm.Show()
    End Sub

    ' Types the deflection limit on the formwork input and runs the calculation.
    Private Function Calc(Optional limit As String = "240") As List(Of String)
        Return MessagesOf(Sub()
                              FormworkInputForm.txtFmwkDefLimit(1).Text = limit
                              FormworkInputForm.FmwkCalc.PerformClick()
                              Application.DoEvents()
                          End Sub)
    End Function

    Private Function Summary() As FmwkModeResultsSummary
        Return Application.OpenForms.OfType(Of FmwkModeResultsSummary).Single()
    End Function

    ' Block 1's audit, printed from its detail screen, a trimmed line each.
    Private Function AuditLines() As List(Of String)
        Dim s = Summary()
        Return PrintingTests.PrintedText(Sub()
                                             s.FmwkSummary.CurrentCell = s.FmwkSummary.Rows(0).Cells(0)
                                             s.SeeDetail.PerformClick()
                                             Application.DoEvents()
                                             FormworkAnalOutputForm.toolAudit.PerformClick()
                                         End Sub).Split(ChrW(10)).Select(Function(l) l.Trim()).ToList()
    End Function

    <Fact>
    Public Sub FormworkInputRunsAnalysisSummaryDetailAndDesign()
        NewProject()
        Assert.Empty(Calc())
        Dim s = Summary()
        Assert.Equal(2, NoofBlocks)
        Assert.Equal("1-2", CStr(s.FmwkSummary.Rows(0).Cells(1).Value))
        Assert.Equal("3", CStr(s.FmwkSummary.Rows(1).Cells(1).Value))
        Assert.Equal(If(DesignOK(2) = 1, "OK", "NOT OK"), CStr(s.FmwkSummary.Rows(1).Cells(3).Value))
        ' 3000 - 100 - 100 + 55 of bearing
        Assert.Equal(2855.0, BlockSpan(1, 1))
        Assert.True(MaxDef(1, 1) > 0 And MaxDef(1, 2) > MaxDef(1, 1))
        Dim msgs = MessagesOf(Sub()
                                  s.FmwkSummary.CurrentCell = s.FmwkSummary.Rows(0).Cells(0)
                                  s.SeeDetail.PerformClick()
                                  Application.DoEvents()
                                  Dim o = FormworkAnalOutputForm
                                  Assert.NotNull(o.picStageIIb.Image)
                                  o.NextBlock.PerformClick()
                                  Assert.Equal("Current Block: 2 of (2)", o.lblCurrentSpan.Text)
                                  Assert.False(o.NextBlock.Visible)
                                  o.PreviousBlock.PerformClick()
                                  Assert.Equal(1, XCount)
                                  o.FmwkDesign.PerformClick()
                                  Application.DoEvents()
                              End Sub)
        Assert.Empty(msgs)
        Dim d = FormworkDesignForm
        Assert.True(d.Visible)
        Assert.Equal(CStr(Int(MaxDef(1, 2) * 100 + 0.5) / 100), d.txtDef(2).Text)
        Assert.Equal(CStr(Int(BlockSpan(1, 2) / 240 * 100 + 0.5) / 100), d.txtAllowDef(2).Text)
        Assert.Equal("7.98", d.txtNegMomCap1(1).Text)
        Assert.Equal("5.51", d.txtPosMomCap1(1).Text)
        Assert.False(d.txtDef(3).Visible)
        Assert.Empty(MessagesOf(Sub() d.NextBlock.PerformClick()))
        Assert.Equal("3 (0)", d.lblSpanNo(1).Text)
        Assert.False(d.txtDef(2).Visible)
        ' Stage II is not checked at a block's last support: no figure of block 1 stays there.
        Assert.Equal("", d.txtNegMom2a(2).Text)
        Assert.Equal(If(DesignOK(2) = 1, "OK", "NOT OK"), d.lblSpanDesignOK(1).Text)
    End Sub

    <Fact>
    Public Sub DeflectionFailsOnlyPastSpanOverLimit()
        NewProject()
        Calc("100")
        Assert.DoesNotContain("Def", FmwkFail(1, 1))
        NewProject()
        Calc("1000")
        ' 2855 / 1000 = 2.86 mm allowed: every span fails and so does its block
        For b = 1 To 2
            Assert.Contains("Def", FmwkFail(b, 1))
            Assert.Equal(0, DesignOK(b))
        Next
        Assert.Equal("Design is NOT OK", Summary().lblResult.Text)
    End Sub

    <Fact>
    Public Sub IncompleteSpanDataLeavesTheInputUsable()
        NewProject()
        NoofSpans = 0
        Assert.Equal({"Span information not complete. Go to Formwork Input"}, Calc())
        Assert.True(FormworkInputForm.Enabled)
    End Sub

    <Fact>
    Public Sub CapacitiesFollowTheDeckThickness()
        NewProject()
        BMT = 0.75
        Calc()
        XCount = 1
        DesignFormwork()
        Assert.Equal("5.75", FormworkDesignForm.txtNegMomCap1(1).Text)
        Assert.Equal("3.25", FormworkDesignForm.txtPosMomCap1(1).Text)
    End Sub

    <Fact>
    Public Sub NarrowSupportGetsEdgePropAndBearingIsCappedAt55()
        NewProject()
        SupportWidth(1) = 20
        Calc()
        ' 10 mm bearing will not do: a prop of 50 mm takes the end
        Assert.Equal(1S, NoofProps(1))
        Assert.Equal(50.0F, BlockBearing(1, 1))
        Assert.Equal(3000.0 - 10 - 100 + 55, BlockSpan(1, 1))
    End Sub

    <Fact>
    Public Sub AutoPropsSplitTheFailingSpansUntilTheBlockPasses()
        NewProject()
        For n = 1 To 3
            SpanLength(n) = 6000 : RHSDeckEnd(n) = 0 : RHSDeckOverhang(n) = 0 : LHSDeckOverhang(n) = 0
        Next
        MessagesOf(Sub() FormworkInputForm.cmbAddProp.SelectedIndex = 0)
        Calc()
        ' Each 6000 span gets two props and every piece keeps its own span's deflection limit
        Assert.Equal({1, 1, 1, 2, 2, 2, 3, 3, 3}, Enumerable.Range(1, SpansInBlock(1)).Select(Function(i) OriginalSpanNo(1, i)))
        Assert.Equal(1S, DesignOK(1))
        Assert.Equal("Design is OK", Summary().lblResult.Text)
    End Sub

    <Fact>
    Public Sub InputMistakesShowTheirMessageAndStopTheRun()
        NewProject()
        Dim f = FormworkInputForm
        Dim msgs = MessagesOf(Sub()
                                  f.txtConcDens(2).Text = "x"
                                  f.txtConcDens(3).Text = "1500"
                              End Sub)
        Assert.Equal({"Value must be a number", "Value must be between 1800 and 2500"}, msgs)
        Assert.Equal("", f.txtConcDens(2).Text)
        Assert.Equal(0S, ConcDens(3))
        Assert.Equal({"Check concrete density"}, Calc())
        Assert.Equal(1, CheckedFmwk)
        Assert.Empty(Application.OpenForms.OfType(Of FmwkModeResultsSummary))
    End Sub

    ' A block added after the arrays exist (two blocks analysed, then three): the resize takes the
    ' new block count, with no error box.
    <Fact>
    Public Sub ResizeAfterABlockIsAdded()
        NewProject()
        Calc()
        NoofBlocks = 3 : SpansInBlock(3) = 1
        Assert.Empty(MessagesOf(Sub() ReDimensioningArraysFmwk(), Sub(f) If f.Text = "Save As" Then f.Close()))
        Dim reac = CType(GetType(FormworkCalculations).GetField("ReacSelfWtRHS", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Array)
        Assert.Equal(3, reac.GetUpperBound(0))
    End Sub

    ' Six spans of 3600 in one block pass ten spans once propped; the run stops there.
    <Fact>
    Public Sub TooManySpansAfterProppingGoBackToTheSpanScreen()
        NewProject(Sub()
                       NoofSpans = 6
                       For n = 0 To 7
                           SupportWidth(n) = 300 : SpanLength(n) = 3600 : SlabDepth(n) = 160
                           RHSDeckEnd(n) = 0 : RHSDeckOverhang(n) = 0 : LHSDeckOverhang(n) = 0
                       Next
                   End Sub)
        Dim f = FormworkInputForm
        MessagesOf(Sub() f.cmbAddProp.SelectedIndex = 0)
        Assert.Equal({"Error - number of spans after propping exceeds 10. Please check span lengths and terminate decking if possible."}, Calc())
        Assert.True(f.IsDisposed And FormworkInputForm Is Nothing)
        Assert.True(SpanInformationForm.Visible)
        Assert.Empty(Application.OpenForms.OfType(Of FmwkModeResultsSummary))
    End Sub
    ' Three 3800 spans, the decking ending at support 3 with 10 typed on each side (the span
    ' screen stores -10), every pan fixed and semi-continuity chosen: support 3 takes 0.85 of the
    ' capacities. The audit checks each shear against the capacity printed above it, and its
    ' interaction constant there is the one the design screen shows.
    <Fact>
    Public Sub AuditShearRowsUseTheReducedCapacityAtASemiContinuousSupport()
        NewProject(Sub()
                       BMT = 0.75
                       For n = 0 To 4 : SlabDepth(n) = 240 : SpanLength(n) = 3800 : Next
                       RHSDeckOverhang(2) = -10 : LHSDeckOverhang(3) = -10
                       SpanInformationForm.SpanInformationFormClosing()
                   End Sub)
        FormworkInputForm.cmbPansFixed.SelectedIndex = 0
        FormworkInputForm.cmbHPPlusExtra.SelectedIndex = 0
        Calc()
        Dim lines = AuditLines()
        Dim cells = Function(label As String, from As Integer) Text.RegularExpressions.Regex.Matches(lines.Skip(from).First(Function(l) l.StartsWith(label)).Substring(label.Length), "NOT OK|OK|[\d.]+").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Value).ToList()
        MessagesOf(Sub() FormworkAnalOutputForm.FmwkDesign.PerformClick())
        Dim d = FormworkDesignForm
        Dim shown = {d.txtMomShear1(3).Text, d.txtMomShear2a(3).Text, d.txtMomShear2b(3).Text}
        Dim rows = Enumerable.Range(0, lines.Count).Where(Function(i) lines(i).StartsWith("Maximum Shear (V*)")).ToList()
        Assert.Equal(3, rows.Count) ' stages I, IIa and IIb
        For k = 0 To 2
            Dim capAt = lines.FindIndex(rows(k), Function(l) l.StartsWith("Shear capacity (Vcap)"))
            Dim v = cells("Maximum Shear (V*) (kN/m)", rows(k)), cap = cells("Shear capacity (Vcap) (kN/m)", capAt), ok = cells("OK?", capAt)
            For c = 0 To 3
                Assert.Equal(If(CDbl(v(c)) <= CDbl(cap(c)), "OK", "NOT OK"), ok(c))
            Next
            Assert.Equal(CDbl(shown(k)), CDbl(cells("(Mn*/Mncap)^2 + (V*/Vcap)^2 =", rows(k))(2)))
        Next
    End Sub

    ' Rib attachment on every span: the audit's stage I reaction capacity at block 1's last
    ' support (3, where the decking ends) takes the end increment, as the design screen does.
    <Fact>
    Public Sub AuditStageIReactionAtABlocksLastSupportTakesTheEndIncrement()
        NewProject(Sub()
                       RibAttach = 1 : REndAcc = 6.85 : RIntAcc = 19.55 ' as the span screen sets them
                   End Sub)
        Calc()
        Dim row = AuditLines().First(Function(l) l.StartsWith("Reaction capacity (Rcap) (kN/m)"))
        MessagesOf(Sub() FormworkAnalOutputForm.FmwkDesign.PerformClick())
        Dim caps = Text.RegularExpressions.Regex.Matches(row.Substring(31), "[\d.]+").Cast(Of Text.RegularExpressions.Match).Select(Function(m) CDbl(m.Value)).ToList()
        Assert.Equal(3, caps.Count)
        Assert.Equal(CDbl(FormworkDesignForm.txtReactCap1(1).Text), caps(0))
        Assert.Equal(CDbl(FormworkDesignForm.txtReactCap1(3).Text), caps(2))
    End Sub
End Class
