Option Strict Off
Option Explicit On
Partial Module SpanInputCheck

    ''' <summary>
    ''' Goes back to the span screen: it is shown and its boxes and lists are filled from the span
    ''' input held here, after a project is opened or when another screen returns to it. The
    ''' screen's own change handlers store each value again as it is filled in.
    ''' </summary>
    Public Sub ReturnSpanInput()
        Dim i As Short
        Dim Changed As Boolean = SpanInputChanged
        With SpanInformationForm
            ' Shown first: the overhang handlers skip boxes that are not visible.
            .Visible = True
            .txtProjectName.Text = ProjectName
            .txtNoofSpans.Text = NoofSpans
            .lblCantilever.Visible = True
            .lblBandBeamDepth.Visible = (BandBeam = clsBandBeam.Yes)
            .txtBandBeamDepth(1).Visible = (BandBeam = clsBandBeam.Yes)
            For i = 1 To NoofSpans
                .LblSpanNo(i).Visible = True
                .txtSpanLength(i).Visible = True
                .txtSlabDepth(i).Visible = True
                .lblIsCantilever(i).Visible = True
                .txtRHSDeckEnd(i).Visible = True
                .lblSupportNo(i + 1).Visible = True
                .txtSupportWidth(i + 1).Visible = True
                .txtBandBeamDepth(i + 1).Visible = (BandBeam = clsBandBeam.Yes)
                .txtSpanLength(i).Text = SpanLength(i)
                .txtSlabDepth(i).Text = SlabDepth(i)
            Next i
            ' From the last support back, so support 1 and band beam 1 (which fill empty boxes
            ' after them) find the others already filled.
            For i = NoofSpans + 1 To 1 Step -1
                .txtSupportWidth(i).Text = SupportWidth(i)
                If BandBeam = clsBandBeam.Yes Then .txtBandBeamDepth(i).Text = BandBeamDepth(i)
            Next i
            ' The deck ends decide which overhang boxes are shown, so they come before the
            ' overhangs.
            For i = 0 To NoofSpans
                .txtRHSDeckEnd(i).Text = IIf(RHSDeckEnd(i) = 1, "YES", "No")
            Next i
            For i = 1 To NoofSpans
                If .txtLHSDeckOverhang(i).Visible Then .txtLHSDeckOverhang(i).Text = ThisLHSDeckOH(i)
                If .txtRHSDeckOverhang(i).Visible Then .txtRHSDeckOverhang(i).Text = ThisRHSDeckOH(i)
            Next i
            .FrameTypeCombo.SelectedIndex = .FrameTypeCombo.Items.IndexOf(FrameType)
            .cmbDeckThickness.SelectedIndex = Array.IndexOf(New Double() {0.75, 0.9, 1}, BMT)
            .cmbRibAttachment.SelectedIndex = IIf(RibAttach = 0, 2, IIf(HPPlusEnds = 1, 0, 1))
            ' FireSlabDepth is not kept in the project file; it is set again by the list's handler.
            If FireSlabDepth = 0 Then .cmbFRR.SelectedIndex = -1
            .cmbFRR.SelectedIndex = .cmbFRR.Items.IndexOf(CStr(FireResPeriod))
            SpanInputChanged = Changed
            .ConfigureToolbar(False)
        End With
    End Sub

End Module
