' Change prop positions - move, add and delete props, edit the block spans, cancel, re-analyse.
Public Class ChangePropPosTests
    Private Shared Sub Fire(f As ChangePropPos, name As String, ParamArray args() As Object)
        GetType(ChangePropPos).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, args)
    End Sub

    ' The mouse presses on prop box p, moves it by dx, dy pixels and lets go.
    Private Shared Sub Drag(f As ChangePropPos, p As PictureBox, dx As Integer, dy As Integer)
        Fire(f, "picProp_MouseDown", p, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Fire(f, "picProp_MouseMove", p, New MouseEventArgs(MouseButtons.Left, 0, 5 + dx, 5 + dy, 0))
        Fire(f, "picProp_MouseUp", p, New MouseEventArgs(MouseButtons.Left, 1, 5 + dx, 5 + dy, 0))
    End Sub

    Private Shared Function Typed(f As ChangePropPos, i As Integer, text As String) As Boolean
        Dim e As New ComponentModel.CancelEventArgs
        f.txtBlockSpan(i).Text = text
        Fire(f, "txtBlockSpan_Validating", f.txtBlockSpan(i), e)
        Return e.Cancel
    End Function

    Private Shared Function Spans() As Double()
        Return Enumerable.Range(1, SpansInBlock(1)).Select(Function(i) BlockSpan(1, i)).ToArray()
    End Function

    ' Forms close, the last opened first (a question to save is answered No), and the propping
    ' choices made here go back to no props, so that other tests start as they expect.
    Private Shared Sub CloseAll()
        MessagesOf(Sub()
                       For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                           f.Close()
                       Next
                   End Sub, answer:=DialogResult.No)
        ProvProp = 0 : PropType = ChangePropPos.PropTypes.PostProp : MoveProps = False : MovePropsThisTime = False : InitializeSpanInformation = False
    End Sub

    ' Two spans of 6000 mm: the formwork run with props added automatically gives each two props.
    ' With the decking ending at support 2 each span is a block of its own.
    Private Shared Sub Analyse(Optional deckEnd As Short = 0)
        CloseAll()
        SpanInformationForm = New SpanInformation
        SpanInformationForm.Show()
        NoofSpans = 2 : ProjectName = "Job6" : DesignStandard = "AS" : BMT = 1 : FrameType = "Steel"
        RibAttach = 0 : HPPlusEnds = 0 : HPPlusExtra = 0 : IntEndContinuity = 0 : BandBeam = 0 : PropWidth = 0
        ExistingProject = 0 : NewFmwkInfo = 1 : FormstartFmwkInfo = 0 : MoveProps = False : SavedProps = False
        For n = 0 To 3
            SupportWidth(n) = 200 : IntEndSup(n) = 0 : RHSDeckEnd(n) = If(n = 1, deckEnd, 0) : RHSDeckOverhang(n) = 0 : LHSDeckOverhang(n) = 0
            SpanLength(n) = 6000 : SlabDepth(n) = 150
        Next
        FormworkInputForm = New FormworkInput
        FormworkInputForm.Show()
        FormworkInputForm.txtFmwkDefLimit(1).Text = "240"
        FormworkInputForm.cmbAddProp.SelectedIndex = 0
        FormworkInputForm.cmbPropType.SelectedIndex = 0
        FormworkInputForm.FmwkCalc.PerformClick()
        Application.DoEvents()
        Dim summary = Application.OpenForms.OfType(Of FmwkModeResultsSummary).Single()
        summary.FmwkSummary.CurrentCell = summary.FmwkSummary.Rows(0).Cells(0)
        summary.SeeDetail.PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub PropsMovedAddedDeletedTypedReanalysedAndCancelled()
        Analyse()
        Dim first = Spans(), firstDef = MaxDef(1, 1)
        Assert.Equal(6, first.Length)
        Dim dragged(), added(), deleted(), retyped() As Double, addedVisible As Boolean, newDef As Double, newCount As Integer
        Dim msgs = MessagesOf(Sub() FormworkAnalOutputForm.ChangePropPos.PerformClick(),
            Sub(frm)
                Dim f = CType(frm, ChangePropPos)
                Try
                    Drag(f, f.picprop(2), 40, 0)
                    dragged = Spans()
                    f.AddPropFrame.PerformClick()
                    Dim p = f.picprop(8)
                    addedVisible = p.Visible
                    ' its post is 100 units in from its box, as for prop 2 standing at the start of span 2
                    Dim post = f.txtBlockSpan(2).Left - f.picprop(2).Left
                    Drag(f, p, f.txtBlockSpan(5).Left + f.txtBlockSpan(5).Width \ 2 - post - p.Left, 60)
                    added = Spans()
                    Fire(f, "picProp_MouseDown", f.picprop(3), New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                    f.PicPropDelete.Close()
                    f.DeleteToolStripMenuItem.PerformClick()
                    deleted = Spans()
                    Typed(f, 1, "2500")
                    retyped = Spans()
                    f.cmdReAnalyse.PerformClick()
                    newDef = MaxDef(1, 1) : newCount = NoofProps(1)
                    f.CancelChanges.PerformClick()
                Finally
                    If f.Visible Then f.Close()
                End Try
            End Sub)
        Assert.Empty(msgs)
        ' dragged right: span 1 grows by what span 2 loses
        Assert.True(dragged(0) > first(0) + 300)
        Assert.Equal(first(0) + first(1), dragged(0) + dragged(1), 3)
        ' the added prop splits span 5 in two
        Assert.True(addedVisible)
        Assert.Equal(7, added.Length)
        Assert.Equal(first(4), added(4) + added(5), 3)
        Assert.True(Math.Abs(added(4) - added(5)) < 300)
        ' prop 3 deleted: spans 2 and 3 are one
        Assert.Equal(6, deleted.Length)
        Assert.Equal(added(1) + added(2), deleted(1), 3)
        ' span 1 typed: the prop on its right moves
        Assert.Equal(2500.0, retyped(0))
        Assert.Equal(deleted(0) + deleted(1), retyped(0) + retyped(1), 3)
        ' re-analysed with one prop fewer in span 1 and bigger deflection there
        Assert.Equal(1, newCount)
        Assert.True(newDef > firstDef)
        ' cancelled: the old props and results are back
        Assert.Equal(first, Spans())
        Assert.Equal(2S, NoofProps(1))
        Assert.Equal(firstDef, MaxDef(1, 1), 6)
        CloseAll()
    End Sub

    ' The dialog steps to block 2 and cancels: the analysis screen shows block 2 and offers only
    ' the previous block.
    <Fact>
    Public Sub CancelAfterNextBlockLeavesTheButtonsOfTheBlockShown()
        Analyse(deckEnd:=1)
        Dim o = FormworkAnalOutputForm
        Assert.Empty(MessagesOf(Sub() o.ChangePropPos.PerformClick(),
            Sub(frm)
                CType(frm, ChangePropPos).NextBlock.PerformClick()
                CType(frm, ChangePropPos).CancelChanges.PerformClick()
            End Sub))
        Assert.Equal("Current Block: 2 of (2)", o.lblCurrentSpan.Text)
        Assert.True(o.PreviousBlock.Visible And Not o.NextBlock.Visible)
        CloseAll()
    End Sub

    ' A block of one original span of 6000 mm with two props.
    Private Shared Function OpenBlock() As ChangePropPos
        CloseAll()
        NoofSpans = 1 : NoofBlocks = 1 : XCount = 1 : PropType = ChangePropPos.PropTypes.PostProp : SpansInBlock(1) = 3 : ReAnalyse = 0
        SupportWidth(1) = 200 : SupportWidth(2) = 200
        For i = 1 To 4
            If i < 4 Then BlockSpan(1, i) = 2000 : OriginalSpanNo(1, i) = 1
            BlockSupportWidth(1, i) = If(i = 1 Or i = 4, 200, 50)
        Next
        InitializeChangePropPos = False
        Dim c As New ChangePropPos
        c.Show()
        Return c
    End Function

    <Fact>
    Public Sub BlockSpanChecksShowTheirMessageAndKeepTheSpans()
        Dim f = OpenBlock()
        Dim cancels As New List(Of Boolean)
        Dim msgs = MessagesOf(Sub()
                                  For Each t In {"abc", "50", "4500", "3950"}
                                      cancels.Add(Typed(f, 2, t))
                                  Next
                                  ' a box past the block's spans still holds its designer text
                                  cancels.Add(Typed(f, 5, "Text1"))
                                  BlockSpan(1, 3) = 80
                                  f.ReAnalyseProps()
                              End Sub)
        Assert.Equal({"Span length must be a number", "Error - span is too small", "Error - Span cannot be zero or negative",
                      "Error - span is too small", "Error - span is too small"}, msgs)
        Assert.Equal({True, True, True, True, False}, cancels)
        Assert.Equal("2000", f.txtBlockSpan(2).Text)
        Assert.Equal({2000.0, 2000.0, 80.0}, Spans())
        ' the span check stops the re-analysis before it starts
        Assert.Equal(0S, ReAnalyse)
        ' a prop dropped outside the block goes back where it was
        BlockSpan(1, 3) = 2000
        Dim was = f.picprop(2).Location
        Drag(f, f.picprop(2), -1000, 0)
        Assert.Equal(was, f.picprop(2).Location)
        Assert.Equal({2000.0, 2000.0, 2000.0}, Spans())
        Assert.True(Typed(f, 2, "1950") = False And BlockSpan(1, 3) = 2050)
        CloseAll()
    End Sub
End Class
