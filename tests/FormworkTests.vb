' Job 5: formwork input, analysis, results summary, block detail and formwork design.
Public Class FormworkTests
    Private Shared ReadOnly Msgs As New List(Of String)
    Private Shared Closer As Timer

    ' Message boxes (and the save dialog after an error) are closed as they come up, their text kept.
    Private Shared Sub CloseBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Assembly Is GetType(Form).Assembly Then
                Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Msgs.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                f.Close()
            End If
        Next
    End Sub

    ' A 3-span project as the span screen leaves it: 3000, 3600 and 3000 mm on 200 mm supports.
    Private Shared Sub NewProject()
        If Closer Is Nothing Then
            Closer = New Timer With {.Interval = 50}
            AddHandler Closer.Tick, AddressOf CloseBoxes
            Closer.Start()
        End If
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        SpanInformationForm = New SpanInformation
        SpanInformationForm.Show()
        Msgs.Clear()
        NoofSpans = 3 : ProjectName = "Job5" : DesignStandard = "AS" : BMT = 1 : FrameType = "Steel"
        RibAttach = 0 : HPPlusEnds = 0 : HPPlusExtra = 0 : IntEndContinuity = 0 : BandBeam = 0
        ExistingProject = 0 : NewFmwkInfo = 1 : FormstartFmwkInfo = 0 : MoveProps = False : SavedProps = False
        For n = 1 To 4
            SupportWidth(n) = 200 : IntEndSup(n) = 0
        Next
        For n = 0 To 3
            RHSDeckEnd(n) = 0
            SpanLength(n) = If(n = 2, 3600, 3000) : SlabDepth(n) = 150
            LHSDeckOverhang(n) = 0 : RHSDeckOverhang(n) = 0
        Next
    End Sub

    Private Shared Function OpenInput() As FormworkInput
        FormworkInputForm = New FormworkInput
        FormworkInputForm.Show()
        FormworkInputForm.txtFmwkDefLimit(1).Text = "240"
        Return FormworkInputForm
    End Function

    <Fact>
    Public Sub FormworkInputRunsAnalysisSummaryDetailAndDesign()
        NewProject()
        Dim f = OpenInput()
        Assert.Equal("2400", f.txtConcDens(3).Text)
        f.FmwkCalc.PerformClick()
        Application.DoEvents()
        Assert.Empty(Msgs)
        Dim summary = Application.OpenForms.OfType(Of FmwkModeResultsSummary).Single()
        IO.File.WriteAllText("/tmp/fmwk-dbg.txt", summary.FmwkSummary.Rows.Count & " [" & CStr(summary.FmwkSummary.Rows(0).Cells(3).Value) & "] new=" & summary.FmwkSummary.Rows(0).IsNewRow)
        Assert.Equal(1, NoofBlocks)
        Assert.Equal(3, SpansInBlock(1))
        ' 3000 - 100 - 100 + 55 of bearing
        Assert.Equal(2855.0, BlockSpan(1, 1))
        Assert.True(MaxDef(1, 1) > 0 And MaxDef(1, 2) > 0)
        summary.FmwkSummary.CurrentCell = summary.FmwkSummary.Rows(0).Cells(0)
        summary.SeeDetail.PerformClick()
        Application.DoEvents()
        Assert.NotNull(FormworkAnalOutputForm.picStageI.Image)
        FormworkAnalOutputForm.FmwkDesign.PerformClick()
        Application.DoEvents()
        Dim d = FormworkDesignForm
        Assert.True(d.Visible)
        Assert.Equal(CStr(Int(MaxDef(1, 2) * 100 + 0.5) / 100), d.txtDef(2).Text)
        Assert.Equal("14.4", d.txtAllowDef(2).Text)
        Assert.True(CDbl(d.txtPosMom1(1).Text) > 0)
        Assert.False(d.txtDef(4).Visible)
        Assert.Equal(If(DesignOK(1) = 1, "OK", "NOT OK"), d.lblSpanDesignOK(1).Text)
        Assert.Empty(Msgs)
    End Sub
End Class
