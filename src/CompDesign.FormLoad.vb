' On the form's first Load, the handler collects the form's numbered labels into indexed arrays by
' reading the number at the end of each control name. It then uses shared design settings (design
' standard, composite, band beam, point loads, span count, crack control) to decide which rows and
' columns are visible and where the support rows sit. The form stays hidden during this work and
' is only shown, at a saved size or maximised, near the end. A cover panel is put over the content
' and is removed at the end only for non-composite designs. A run-time error jumps to a handler
' that reports it and saves the project, unless the error text is the cancel message.
Partial Class CompDesign
    Inherits System.Windows.Forms.Form

    Public Sub compdesign_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        ' Any failure below jumps to ErrHandler and skips the rest of the setup. That includes a
        ' non-numeric suffix on a matching control name and a missing logo file. The form can then
        ' be left partly laid out.
        On Error GoTo ErrHandler

        ' The form is kept hidden so the user does not see controls being hidden, shown and moved.
        ' MyBase.Show near the end makes it visible again.
        Me.Visible = False

        ' The flag is set before any other work. A later Load event on the same form therefore
        ' returns at once instead of rebinding the arrays and redoing the layout.
        If FormloadProcessed Then Exit Sub
        FormloadProcessed = True

        Dim i As Integer
        ' Each prefix ends in an underscore so that it cannot match a longer related name. For
        ' example, _txtShear_ does not match _txtShearCap_3, because the tenth character there is
        ' C, not an underscore. The same holds for _txtPosMom_ against _txtPosMomCap_,
        ' _txtPunchShear_ against _txtPunchShearCap_, and _lblSpan_ against _lblSpanNo_.
        Dim sCompositeDefOK As String = "_txtCompositeDefOK_"
        Dim sBeamFlexCrack As String = "_txtBeamFlexCrack_"
        Dim sPosMomOK As String = "_txtPosMomOK_"
        Dim sPunchShear As String = "_txtPunchShear_"
        Dim sPunchShearCap As String = "_txtPunchShearCap_"
        Dim sSecReo As String = "_txtSecReo_"
        Dim sShear As String = "_txtShear_"
        Dim sPosMomCapDef As String = "_txtPosMomCapDef_"
        Dim sShearCap As String = "_txtShearCap_"
        Dim sAsec As String = "_txtAsec_"
        Dim sSlabFlexCrack As String = "_txtSlabFlexCrack_"
        Dim sFERReqd As String = "_txtFERReqd_"
        Dim sMomShearCap2a As String = "_txtMomShearCap2a_"
        Dim sFireDesOK As String = "_txtFireDesOK_"
        Dim sNegMom As String = "_txtNegMom_"
        Dim sNegReo As String = "_txtNegReo_"
        Dim sPosMom As String = "_txtPosMom_"
        Dim sDef As String = "_txtDef_"
        Dim sPosMomCap As String = "_txtPosMomCap_"
        Dim sMaxDef1 As String = "_txtMaxDef1_"
        Dim sNegMomCap As String = "_txtNegMomCap_"
        Dim sNegMomOK As String = "_txtNegMomOK_"
        Dim sShortTermMom As String = "_txtShortTermMom_"
        Dim sShearOK As String = "_txtShearOK_"
        Dim sSpanNo As String = "_lblSpanNo_"
        Dim sSpan As String = "_lblSpan_"
        Dim sSlabDepth As String = "_lblSlabDepth_"
        Dim sSupportNo As String = "_lblSupportNo_"
        Dim sPointLoadNo As String = "_lblPointLoadNo_"
        ' Unlike the other prefixes, this one has no leading underscore. It matches names that
        ' begin directly with lblSpanDesignIIOk_.
        Dim sSpanDesignIIOK As String = "lblSpanDesignIIOk_"
        Dim n As Short
        Dim j As Object
        Dim k As Object
        For Each c As Control In Controls
            If TypeOf c Is TextBox Then
            End If
            ' Only Label controls are checked, so every array filled here receives Labels,
            ' including those whose names start with txt. A control of any other type is skipped
            ' even if its name matches.
            If TypeOf c Is Label Then
                ' The length test makes sure at least one character follows the prefix. For
                ' example, _txtShortTermMom_ is 17 characters, so a name of exactly that length is
                ' skipped, while _txtShortTermMom_4 gives a one-character suffix.
                If c.Name.Length > sShortTermMom.Length Then
                    If c.Name.Substring(0, sShortTermMom.Length) = sShortTermMom Then
                        ' The suffix becomes the array index directly. For _txtShortTermMom_4,
                        ' Substring(17, 1) is "4", so the label is stored in txtShortTermMom(4).
                        ' The number must fall within that array's bounds.
                        i = CInt(c.Name.Substring(sShortTermMom.Length, c.Name.Length - sShortTermMom.Length))
                        txtShortTermMom(i) = c
                    End If
                End If
                If c.Name.Length > sFireDesOK.Length Then
                    If c.Name.Substring(0, sFireDesOK.Length) = sFireDesOK Then
                        i = CInt(c.Name.Substring(sFireDesOK.Length, c.Name.Length - sFireDesOK.Length))
                        txtFireDesOK(i) = c
                    End If
                End If
                If c.Name.Length > sPosMomCapDef.Length Then
                    If c.Name.Substring(0, sPosMomCapDef.Length) = sPosMomCapDef Then
                        i = CInt(c.Name.Substring(sPosMomCapDef.Length, c.Name.Length - sPosMomCapDef.Length))
                        txtPosMomCapDef(i) = c
                    End If
                End If
                If c.Name.Length > sAsec.Length Then
                    If c.Name.Substring(0, sAsec.Length) = sAsec Then
                        i = CInt(c.Name.Substring(sAsec.Length, c.Name.Length - sAsec.Length))
                        txtAsec(i) = c
                    End If
                End If
                If c.Name.Length > sFERReqd.Length Then
                    If c.Name.Substring(0, sFERReqd.Length) = sFERReqd Then
                        i = CInt(c.Name.Substring(sFERReqd.Length, c.Name.Length - sFERReqd.Length))
                        txtFERReqd(i) = c
                    End If
                End If
                If c.Name.Length > sShearOK.Length Then
                    If c.Name.Substring(0, sShearOK.Length) = sShearOK Then
                        i = CInt(c.Name.Substring(sShearOK.Length, c.Name.Length - sShearOK.Length))
                        txtShearOK(i) = c
                    End If
                End If
                If c.Name.Length > sNegMomOK.Length Then
                    If c.Name.Substring(0, sNegMomOK.Length) = sNegMomOK Then
                        i = CInt(c.Name.Substring(sNegMomOK.Length, c.Name.Length - sNegMomOK.Length))
                        txtNegMomOK(i) = c
                    End If
                End If
                If c.Name.Length > sNegMomCap.Length Then
                    If c.Name.Substring(0, sNegMomCap.Length) = sNegMomCap Then
                        i = CInt(c.Name.Substring(sNegMomCap.Length, c.Name.Length - sNegMomCap.Length))
                        txtNegMomCap(i) = c
                    End If
                End If
                If c.Name.Length > sNegReo.Length Then
                    If c.Name.Substring(0, sNegReo.Length) = sNegReo Then
                        i = CInt(c.Name.Substring(sNegReo.Length, c.Name.Length - sNegReo.Length))
                        txtNegReo(i) = c
                    End If
                End If
                If c.Name.Length > sNegMom.Length Then
                    If c.Name.Substring(0, sNegMom.Length) = sNegMom Then
                        i = CInt(c.Name.Substring(sNegMom.Length, c.Name.Length - sNegMom.Length))
                        txtNegMom(i) = c
                    End If
                End If
                If c.Name.Length > sSlabFlexCrack.Length Then
                    If c.Name.Substring(0, sSlabFlexCrack.Length) = sSlabFlexCrack Then
                        i = CInt(c.Name.Substring(sSlabFlexCrack.Length, c.Name.Length - sSlabFlexCrack.Length))
                        txtSlabFlexCrack(i) = c
                    End If
                End If
                If c.Name.Length > sShearCap.Length Then
                    If c.Name.Substring(0, sShearCap.Length) = sShearCap Then
                        i = CInt(c.Name.Substring(sShearCap.Length, c.Name.Length - sShearCap.Length))
                        txtShearCap(i) = c
                    End If
                End If
                ' Worked case: the name _txtShear_7 is 11 characters long and the prefix is 10.
                ' Substring(10, 1) gives "7", so the label goes into txtShear(7). _txtShearCap_7
                ' fails the prefix test here and is matched only by the _txtShearCap_ block above.
                If c.Name.Length > sShear.Length Then
                    If c.Name.Substring(0, sShear.Length) = sShear Then
                        i = CInt(c.Name.Substring(sShear.Length, c.Name.Length - sShear.Length))
                        txtShear(i) = c
                    End If
                End If
                If c.Name.Length > sBeamFlexCrack.Length Then
                    If c.Name.Substring(0, sBeamFlexCrack.Length) = sBeamFlexCrack Then
                        i = CInt(c.Name.Substring(sBeamFlexCrack.Length, c.Name.Length - sBeamFlexCrack.Length))
                        txtBeamFlexCrack(i) = c
                    End If
                End If
                If c.Name.Length > sPunchShear.Length Then
                    If c.Name.Substring(0, sPunchShear.Length) = sPunchShear Then
                        i = CInt(c.Name.Substring(sPunchShear.Length, c.Name.Length - sPunchShear.Length))
                        txtPunchShear(i) = c
                    End If
                End If
                If c.Name.Length > sPunchShearCap.Length Then
                    If c.Name.Substring(0, sPunchShearCap.Length) = sPunchShearCap Then
                        i = CInt(c.Name.Substring(sPunchShearCap.Length, c.Name.Length - sPunchShearCap.Length))
                        txtPunchShearCap(i) = c
                    End If
                End If
                If c.Name.Length > sSecReo.Length Then
                    If c.Name.Substring(0, sSecReo.Length) = sSecReo Then
                        i = CInt(c.Name.Substring(sSecReo.Length, c.Name.Length - sSecReo.Length))
                        txtSecReo(i) = c
                    End If
                End If
                If c.Name.Length > sDef.Length Then
                    If c.Name.Substring(0, sDef.Length) = sDef Then
                        i = CInt(c.Name.Substring(sDef.Length, c.Name.Length - sDef.Length))
                        txtDef(i) = c
                    End If
                End If
                If c.Name.Length > sMaxDef1.Length Then
                    If c.Name.Substring(0, sMaxDef1.Length) = sMaxDef1 Then
                        i = CInt(c.Name.Substring(sMaxDef1.Length, c.Name.Length - sMaxDef1.Length))
                        txtMaxDef1(i) = c
                    End If
                End If
                If c.Name.Length > sCompositeDefOK.Length Then
                    If c.Name.Substring(0, sCompositeDefOK.Length) = sCompositeDefOK Then
                        i = CInt(c.Name.Substring(sCompositeDefOK.Length, c.Name.Length - sCompositeDefOK.Length))
                        txtCompositeDefOK(i) = c
                    End If
                End If
                If c.Name.Length > sPosMom.Length Then
                    If c.Name.Substring(0, sPosMom.Length) = sPosMom Then
                        i = CInt(c.Name.Substring(sPosMom.Length, c.Name.Length - sPosMom.Length))
                        txtPosMom(i) = c
                    End If
                End If
                If c.Name.Length > sPosMomCap.Length Then
                    If c.Name.Substring(0, sPosMomCap.Length) = sPosMomCap Then
                        i = CInt(c.Name.Substring(sPosMomCap.Length, c.Name.Length - sPosMomCap.Length))
                        txtPosMomCap(i) = c
                    End If
                End If
                If c.Name.Length > sPosMomOK.Length Then
                    If c.Name.Substring(0, sPosMomOK.Length) = sPosMomOK Then
                        i = CInt(c.Name.Substring(sPosMomOK.Length, c.Name.Length - sPosMomOK.Length))
                        txtPosMomOK(i) = c
                    End If
                End If
                If c.Name.Length > sSpanDesignIIOK.Length Then
                    If c.Name.Substring(0, sSpanDesignIIOK.Length) = sSpanDesignIIOK Then
                        i = CInt(c.Name.Substring(sSpanDesignIIOK.Length, c.Name.Length - sSpanDesignIIOK.Length))
                        lblSpanDesignIIOK(i) = c
                    End If
                End If
                If c.Name.Length > sSpanNo.Length Then
                    If c.Name.Substring(0, sSpanNo.Length) = sSpanNo Then
                        i = CInt(c.Name.Substring(sSpanNo.Length, c.Name.Length - sSpanNo.Length))
                        lblSpanNo(i) = c
                    End If
                End If
                If c.Name.Length > sSpan.Length Then
                    If c.Name.Substring(0, sSpan.Length) = sSpan Then
                        i = CInt(c.Name.Substring(sSpan.Length, c.Name.Length - sSpan.Length))
                        lblSpan(i) = c
                    End If
                End If
                If c.Name.Length > sSlabDepth.Length Then
                    If c.Name.Substring(0, sSlabDepth.Length) = sSlabDepth Then
                        i = CInt(c.Name.Substring(sSlabDepth.Length, c.Name.Length - sSlabDepth.Length))
                        lblSlabDepth(i) = c
                    End If
                End If
                If c.Name.Length > sSupportNo.Length Then
                    If c.Name.Substring(0, sSupportNo.Length) = sSupportNo Then
                        i = CInt(c.Name.Substring(sSupportNo.Length, c.Name.Length - sSupportNo.Length))
                        lblSupportNo(i) = c
                    End If
                End If
                If c.Name.Length > sPointLoadNo.Length Then
                    If c.Name.Substring(0, sPointLoadNo.Length) = sPointLoadNo Then
                        i = CInt(c.Name.Substring(sPointLoadNo.Length, c.Name.Length - sPointLoadNo.Length))
                        lblPointLoadNo(i) = c
                    End If
                End If

            End If
        Next c
        ' This records that this stage's form has been loaded. It is set on every first load,
        ' whatever the design type.
        StageIIViewed = True
        ' The panel is enlarged and shown over the content while the layout is built. Only
        ' non-composite designs hide it again near the end of this method.
        panelCover.Width = 3000
        panelCover.Height = 4000
        panelCover.Visible = True
        ' The output form is touched only if it exists, so loading this form without it does not
        ' fail.
        If CompAnalOutputForm IsNot Nothing Then CompAnalOutputForm.toolItemClosed = False

        ' The minimum size and the stored formWidth and formHeight use the same 844 by 770
        ' figures.
        MinimumSize = New Size(844, 770)
        formHeight = 770
        formWidth = 844

        Dim tstring As String
        ' Any standard other than "AS" falls to the logobs.bmp file. Both files are looked up in
        ' the application's own folder.
        If DesignStandard = "AS" Then
            tstring = IO.Path.Combine(My.Application.Info.DirectoryPath, "logoas.bmp")
        Else
            tstring = IO.Path.Combine(My.Application.Info.DirectoryPath, "logobs.bmp")
        End If
        ' Image.FromFile throws if the file is missing or unreadable. The handler then shows the
        ' error and saves the project, and the form is not shown by this method.
        PictLogo.Image = Image.FromFile(tstring)
        tstring = "Licensed to " & UserName & " of " & tCompanyName
        StatusLabelDes2.Text = tstring

        FntSize = 0
        ' The counter goes up on each first load of a new instance of this form. Only the very
        ' first time does it reset WindowSizeFmwkDesII to 1.
        FormStartFmwkDesII = FormStartFmwkDesII + 1
        If FormStartFmwkDesII = 1 Then WindowSizeFmwkDesII = 1 '1 is normal size

        ' Formwork designs get no row or column changes in this method. All the layout below
        ' applies only when Formwork is not 1 and Composite is 1.
        If Formwork = 1 Then
        Else
            If Composite = 1 Then
                ' The input info label is shown only for band beam designs.
                If BandBeam = 1 Then
                    txtInputInfo.Visible = True
                Else
                    txtInputInfo.Visible = False
                End If


                lblSecReo.Visible = True
                lblNegMomComposite.Visible = True


                For n = 1 To 10

                Next
                For n = 1 To 10


                Next
                ' Slab crack results are shown only under the AS standard with FlexCrackControl
                ' other than 0 or 2. The BS branch always hides them.
                If DesignStandard = "AS" Then
                    If FlexCrackControl = 2 Or FlexCrackControl = 0 Then '(not required to satisfy crack written at original design)
                        lblSlabFlexCrack.Visible = False
                    Else
                        lblSlabFlexCrack.Visible = True
                    End If
                Else 'BS
                    lblSlabFlexCrack.Visible = False
                End If

                If NoofPointloads > 0 Then

                    Dim LastPointLoad2show As Short

                    ' The point load rows shown equal the number of point loads, plus one more if
                    ' any load is a wheel load. For example, 3 point loads with one wheel load
                    ' give 4 rows, and several wheel loads still add only one.
                    LastPointLoad2show = NoofPointloads

                    For n = 1 To NoofPointloads
                        If Wheel(n) Then
                            LastPointLoad2show = NoofPointloads + 1
                        End If
                    Next n


                    ' Index 1 of lblPointLoadNo is the heading. Row n's number label sits at index
                    ' n + 1, next to txtPunchShear(n), txtPunchShearCap(n) and txtSecReo(n).
                    lblPointLoadNo(1).Visible = True
                    lblPunchShear.Visible = True
                    lblPunchShearCap.Visible = True
                    lblSecReo.Visible = True

                    For n = 1 To LastPointLoad2show
                        lblPointLoadNo(n + 1).Visible = True
                        txtPunchShear(n).Visible = True
                        txtPunchShearCap(n).Visible = True
                        txtSecReo(n).Visible = True
                    Next n

                    ' Rows after the last shown one are hidden up to row 11. With 4 rows shown,
                    ' rows 5 to 11 are hidden, along with number labels 6 to 12.
                    For n = LastPointLoad2show + 1 To 11
                        lblPointLoadNo(n + 1).Visible = False
                        txtPunchShear(n).Visible = False
                        txtPunchShearCap(n).Visible = False
                        txtSecReo(n).Visible = False
                    Next n

                Else

                    ' With no point loads, the heading, the row titles and all 11 rows are hidden.
                    lblPointLoadNo(1).Visible = False
                    lblPunchShear.Visible = False
                    lblPunchShearCap.Visible = False
                    lblSecReo.Visible = False
                    For n = 1 To 11
                        lblPointLoadNo(n + 1).Visible = False
                        txtPunchShear(n).Visible = False
                        txtPunchShearCap(n).Visible = False
                        txtSecReo(n).Visible = False
                    Next n

                End If
                ' Only DeckIncluded values of 0 and 1 change the fire design title. Any other
                ' value leaves it as set in the designer.
                If DeckIncluded = 0 Then lblFireDesign.Text = "Slab Fire Design Requirements - Decking Contribution Ignored"
                If DeckIncluded = 1 Then lblFireDesign.Text = "Slab Fire Design Requirements - Decking Contribution Included"

                ' On the first pass, the support row titles are stacked one under another,
                ' starting below lblSupportNoTitle. Each title's Top is the one above plus that
                ' one's Height. On every pass, column j's labels are moved to the Top of their row
                ' title, so all 11 support columns line up. Refresh repaints the form on each
                ' pass.
                For j = 1 To 11
                    Refresh()
                    If j = 1 Then lblNegMom.Top = lblSupportNoTitle.Top + lblSupportNoTitle.Height
                    txtNegMom(j).Top = lblNegMom.Top
                    If j = 1 Then lblNegReo.Top = lblNegMom.Top + lblNegMom.Height
                    txtNegReo(j).Top = lblNegReo.Top
                    If j = 1 Then lblNegMomCap.Top = lblNegReo.Top + lblNegReo.Height
                    txtNegMomCap(j).Top = lblNegMomCap.Top
                    If j = 1 Then lblNegMomOK.Top = lblNegMomCap.Top + lblNegMomCap.Height
                    txtNegMomOK(j).Top = lblNegMomOK.Top
                    If j = 1 Then lblShear.Top = lblNegMomOK.Top + lblNegMomOK.Height
                    txtShear(j).Top = lblShear.Top
                    If j = 1 Then lblShearCap.Top = lblShear.Top + lblShear.Height
                    txtShearCap(j).Top = lblShearCap.Top
                    If j = 1 Then lblShearOK.Top = lblShearCap.Top + lblShearCap.Height
                    txtShearOK(j).Top = lblShearOK.Top
                Next j

                ' There is one more support than spans, so support columns use index j + 1. With
                ' NoofSpans = 4, span columns 5 to 10 and support columns 6 to 11 are hidden. With
                ' 10 spans the loop does not run.
                For j = (NoofSpans + 1) To 10
                    lblSpanNo(j).Visible = False
                    lblSpan(j).Visible = False
                    lblSlabDepth(j).Visible = False
                    txtPosMom(j).Visible = False
                    txtPosMomCap(j).Visible = False
                    lblSupportNo(j + 1).Visible = False
                    txtNegMom(j + 1).Visible = False
                    txtNegReo(j + 1).Visible = False
                    txtNegMomCap(j + 1).Visible = False
                    txtNegMomOK(j + 1).Visible = False
                    txtShear(j + 1).Visible = False
                    txtShearCap(j + 1).Visible = False
                    txtShearOK(j + 1).Visible = False
                    txtSlabFlexCrack(j + 1).Visible = False
                    txtDef(j).Visible = False
                    txtMaxDef1(j).Visible = False
                    txtBeamFlexCrack(j + 1).Visible = False
                Next j

                ' Span columns 1 to NoofSpans are shown. Crack labels are indexed by support, so
                ' slab crack label j here is the support at the start of span j.
                For j = 1 To NoofSpans
                    lblSpanNo(j).Visible = True
                    lblSpan(j).Visible = True
                    lblSlabDepth(j).Visible = True
                    txtPosMom(j).Visible = True
                    txtPosMomCap(j).Visible = True
                    If DesignStandard = "AS" Then
                        If FlexCrackControl = 2 Or FlexCrackControl = 0 Then '(not required to satisfy crack written at original design)
                            txtSlabFlexCrack(j).Visible = False
                        Else
                            txtSlabFlexCrack(j).Visible = True
                        End If
                    Else 'BS
                        txtSlabFlexCrack(j).Visible = False
                    End If
                    ' The beam crack result appears only when all four hold: AS standard, the
                    ' Amended standard, FlexCrackControl of 1, and a band beam.
                    If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 And BandBeam = 1 Then
                        txtBeamFlexCrack(j).Visible = True
                    Else
                        txtBeamFlexCrack(j).Visible = False
                    End If
                    ' On the last span, the final support's crack labels at index NoofSpans + 1
                    ' get the same visibility rules. No span loop pass reaches that support
                    ' otherwise.
                    If j = NoofSpans Then
                        If DesignStandard = "AS" Then
                            If FlexCrackControl = 2 Or FlexCrackControl = 0 Then '(not required to satisfy crack written at original design)
                                txtSlabFlexCrack(j + 1).Visible = False
                            Else
                                txtSlabFlexCrack(j + 1).Visible = True
                            End If
                        Else
                            txtSlabFlexCrack(j + 1).Visible = False
                        End If
                        If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 And BandBeam = 1 Then
                            txtBeamFlexCrack(j + 1).Visible = True
                        Else
                            txtBeamFlexCrack(j + 1).Visible = False
                        End If
                    End If
                Next j
            End If
        End If

        ' A saved maximised state takes priority. Otherwise, a saved height or width of zero or
        ' less leaves the designer size unchanged.
        If Des2Maximised Then
            Me.WindowState = FormWindowState.Maximized
        Else
            If Des2Height > 0 Then Me.Height = Des2Height
            If Des2Width > 0 Then Me.Width = Des2Width
        End If
        ' The form becomes visible here, after all visibility and position changes. DoEvents lets
        ' pending paint messages run before the cover panel is decided.
        MyBase.Show()
        Application.DoEvents()

        Refresh()

        ' For composite designs the cover panel stays visible after this method ends.
        If Not Composite = 1 Then
            panelCover.Visible = False
        Else

        End If

        k = 0
        Exit Sub
' A Cancel is recognised by comparing the error's message text. In that case the handler returns
' without any message and without saving.
ErrHandler:
        'User pressed Cancel button
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        ' Any other error is first shown as its message text. A second message then tells the user
        ' the project will be saved, and SaveProject runs before the handler ends.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub
End Class
