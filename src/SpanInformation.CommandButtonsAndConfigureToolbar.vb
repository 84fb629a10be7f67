' Validates the span-entry form's data before the user moves on. The composite, formwork and exit
' buttons first call CheckSpanInput. Only when it leaves CheckedSpanInfo at zero do they walk the
' spans, checking span-to-depth ratio, fire-rating depth and, under the BS standard, support
' bearing widths. The first failing span stops the walk, focuses its text box and blocks the next
' step; otherwise the composite or formwork form opens, or a save is offered. The handlers share
' one error trap, and ConfigureToolbar decides from the shared span data which toolbar buttons
' show.
Partial Public Class SpanInformation
  Inherits System.Windows.Forms.Form


#Region "Event Handlers"
    ''' <summary>
    ''' TryCount counts blocking problems, and every failure ends with Exit For, so it is at most
    ''' one. Only a count of zero lets the composite form open.
    ''' </summary>
    Friend Sub cmdCompositeInput_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim BrochureMode As Short
        Dim Flag As Boolean
        Dim SpanNumber As Short
        Dim TryCount As Short
        On Error GoTo TRAPERROR
        CheckSpanInput()
        ' CheckSpanInput signals acceptance by leaving CheckedSpanInfo at 0; any other value skips
        ' every check here and nothing opens.
        If CheckedSpanInfo = 0 Then
            TryCount = 0
            For SpanNumber = 1 To NoofSpans
                ' The ratio test applies only to spans not marked as cantilevers. Example: 2000
                ' over 150 gives about 13.3, below 15, so the user is asked; 3000 over 150 gives
                ' 20 and falls through to the fire depth check instead.
                If SpanLength(SpanNumber) / SlabDepth(SpanNumber) < 15 And lblIsCantilever(SpanNumber).Text = "No" Then
                    ' When Brochure is 1, only the first low-ratio span prompts. Once a Yes sets
                    ' MsgBoxDisplayed, later spans are accepted without asking, and the flag is
                    ' not reset in this handler, so it carries over to later clicks.
                    If Brochure <> 1 Or MsgBoxDisplayed = False Then
                        BrochureMode = MsgBox("Span on depth ratio of span " & CStr(SpanNumber) & " is less than 15 - Do you want to continue?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    Else
                        BrochureMode = MsgBoxResult.Yes
                    End If
                    ' Here the blocking answer is No to "continue"; the bearing prompts below
                    ' block on Yes, because they ask whether to change the value.
                    If BrochureMode = MsgBoxResult.No Then
                        TryCount = TryCount + 1
                        ' Focus is moved to the offending box only while PrintSpanInfo is 0.
                        If PrintSpanInfo = 0 Then
                            txtSpanLength(SpanNumber).Focus()
                        End If
                        ' Stopping at the first failure means later spans are not checked until
                        ' the next click.
                        Exit For
                    Else
                        Flag = True
                        MsgBoxDisplayed = True
                    End If
                Else
                    ' Fire depth is checked only when the ratio prompt was not raised for this
                    ' span. It is a hard stop with no option to continue.
                    If SlabDepth(SpanNumber) < FireSlabDepth Then
                        msg = MsgBox("Slab depth in span " & CStr(SpanNumber) & " inadequate for fire resistance period", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        TryCount = TryCount + 1
                        If PrintSpanInfo = 0 Then
                            txtSlabDepth(SpanNumber).Focus()
                        End If
                        Exit For
                    End If
                End If

                ' Bearing width checks run only under the BS design standard; the AS default set
                ' in Load_MainForm skips them entirely.
                If DesignStandard = "BS" Then
                    ' End support 1 needs at least 50, but a width of 0 is exempt, so 40 prompts
                    ' while 0 passes silently.
                    If SpanNumber = 1 And SupportWidth(SpanNumber) < 50 And SupportWidth(SpanNumber) > 0 Then
                        BrochureMode = MsgBox("End bearing width at support 1 inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        If BrochureMode = MsgBoxResult.Yes Then
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSupportWidth(SpanNumber).Focus()
                            End If
                            Exit For
                        End If
                    End If

                    ' Internal support n sits between spans n-1 and n. Its minimum is 75 when
                    ' RHSDeckEnd of the preceding span is 0 and 100 when it is 1, so a width of 80
                    ' passes the first case but prompts in the second. Zero is not exempt for
                    ' internal supports.
                    If SpanNumber > 1 And SpanNumber <= NoofSpans And RHSDeckEnd(SpanNumber - 1) = 0 And SupportWidth(SpanNumber) < 75 Then
                        BrochureMode = MsgBox("Internal bearing width at support " & CStr(SpanNumber) & " inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        If BrochureMode = MsgBoxResult.Yes Then
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSupportWidth(SpanNumber).Focus()
                            End If
                            Exit For
                        End If
                    End If

                    If SpanNumber > 1 And SpanNumber <= NoofSpans And RHSDeckEnd(SpanNumber - 1) = 1 And SupportWidth(SpanNumber) < 100 Then
                        BrochureMode = MsgBox("Internal bearing width at support " & CStr(SpanNumber) & " inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        If BrochureMode = MsgBoxResult.Yes Then
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSupportWidth(SpanNumber).Focus()
                            End If
                            Exit For
                        End If
                    End If

                    ' The far end support has index NoofSpans+1, so SupportWidth holds one more
                    ' entry than there are spans. Again 0 is exempt from the 50 minimum.
                    If SpanNumber = NoofSpans And SupportWidth(SpanNumber + 1) < 50 And SupportWidth(SpanNumber + 1) > 0 Then
                        BrochureMode = MsgBox("End bearing width at support " & CStr(NoofSpans + 1) & " inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        If BrochureMode = MsgBoxResult.Yes Then
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSupportWidth(SpanNumber + 1).Focus()
                            End If
                            Exit For
                        End If
                    End If
                End If
            Next
            If TryCount = 0 Then
                ' The form instance is created once and kept. Both statements after Then belong to
                ' the single-line If, so InitializeCompositeInput is cleared only when a fresh
                ' instance is built, and later clicks re-show the same one.
                If CompositeInputForm Is Nothing Then InitializeCompositeInput = False : CompositeInputForm = New CompositeInput
                Call CompositeInputForm.Show()

            End If
        End If
        Exit Sub
' Any runtime error in the handler lands here. A cancel error returns quietly; anything else is
' shown and followed by a project save.
TRAPERROR: 'INPUT TEST FOR NUMBER WAS CANCELLED.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub
 ''' <summary>
 ''' Drawing depends only on CheckSpanInput's result; the ratio, fire and bearing checks used by the
 ''' other buttons are not run before DrawInput.
 ''' </summary>
 Private Sub cmdDraw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo TRAPERROR
        Call CheckSpanInput()
TRYAGAIN:
        If CheckedSpanInfo = 0 Then
            Call DrawInput()
        End If
        Exit Sub
TRAPERROR: 'INPUT TEST FOR NUMBER WAS CANCELLED.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()

End Sub
 Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim BrochureMode As Short
        Dim TryCount As Short
        On Error GoTo TRAPERROR
        ' With neither a span count nor a project name entered there is nothing to validate or
        ' save, so only FormStart is decremented.
        If txtNoofSpans.Text = "" And txtProjectName.Text = "" Then
            FormStart = FormStart - 1
        Else
            Call CheckSpanInput()
            If CheckedSpanInfo = 0 Then
                TryCount = 0
                For n = 1 To NoofSpans
                    If SpanLength(n) / SlabDepth(n) < 15 And lblIsCantilever(n).Text = "No" Then
                        ' Unlike the composite handler, Brochure 1 here accepts every low-ratio
                        ' span without a prompt, not just those after the first.
                        If Brochure <> 1 Then

                            BrochureMode = MsgBox("Span on depth ratio of span " & CStr(n) & " is less than 15 - Do you want to continue?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        Else
                            BrochureMode = MsgBoxResult.Yes
                        End If
                        If BrochureMode = MsgBoxResult.No Then
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSpanLength(n).Focus()
                            End If
                            Exit For
                        End If
                    Else
                        If SlabDepth(n) < FireSlabDepth Then
                            msg = MsgBox("Slab depth in span " & CStr(n) & " inadequate for fire resistance period", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSlabDepth(n).Focus()
                            End If
                            Exit For
                        End If
                    End If
                    If DesignStandard = "BS" Then
                        If n = 1 And SupportWidth(n) < 50 And SupportWidth(n) > 0 Then
                            BrochureMode = MsgBox("End bearing width at support 1 inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                            If BrochureMode = MsgBoxResult.Yes Then
                                TryCount = TryCount + 1
                                If PrintSpanInfo = 0 Then
                                    txtSupportWidth(n).Focus()
                                End If
                                Exit For
                            End If
                        End If
                        If n > 1 And n <= NoofSpans And RHSDeckEnd(n - 1) = 0 And SupportWidth(n) < 75 Then
                            BrochureMode = MsgBox("Internal bearing width at support " & CStr(n) & " inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                            If BrochureMode = MsgBoxResult.Yes Then
                                TryCount = TryCount + 1
                                If PrintSpanInfo = 0 Then
                                    txtSupportWidth(n).Focus()
                                End If
                                Exit For
                            End If
                        End If

                        If n > 1 And n <= NoofSpans And RHSDeckEnd(n - 1) = 1 And SupportWidth(n) < 100 Then
                            BrochureMode = MsgBox("Internal bearing width at support " & CStr(n) & " inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                            If BrochureMode = MsgBoxResult.Yes Then
                                TryCount = TryCount + 1
                                If PrintSpanInfo = 0 Then
                                    txtSupportWidth(n).Focus()
                                End If
                                Exit For
                            End If
                        End If

                        If n = NoofSpans And SupportWidth(n + 1) < 50 And SupportWidth(n + 1) > 0 Then
                            BrochureMode = MsgBox("End bearing width at support " & CStr(NoofSpans + 1) & " inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                            If BrochureMode = MsgBoxResult.Yes Then
                                TryCount = TryCount + 1
                                If PrintSpanInfo = 0 Then
                                    txtSupportWidth(n + 1).Focus()
                                End If
                                Exit For
                            End If
                        End If
                    End If
                Next n
                ' Only a clean pass reaches the save prompt; a blocking problem leaves the user on
                ' the form with the field focused.
                If TryCount = 0 Then

                    ' msg holds text, so the Yes result is compared in its string form. No and
                    ' Cancel both leave the project unsaved.
                    msg = MsgBox("Do you want to save the project?", MsgBoxStyle.YesNoCancel, "Obsatra JalroLia® Slab Designer™")
                    If msg = CStr(MsgBoxResult.Yes) Then
                        Call SaveProject()
                    End If
                    If NoofBlocks > 0 And ConcDens(1) > 0 And ConcStrength(1) > 0 Then
                        If NoofSpans > 1 And NegReoStrength(2) > 0 Then
                        ElseIf NoofSpans = 1 And PosReoStrength(1) > 0 Then
                        End If
                    ElseIf ConcDens(1) > 0 Then
                    End If
                End If
            End If
        End If
        Exit Sub
TRAPERROR: 'INPUT TEST FOR NUMBER WAS CANCELLED.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    ''' <summary>
    ''' Runs the same validation sequence as the composite handler, except that the low-ratio prompt
    ''' always appears whatever Brochure is; passing opens the formwork input form.
    ''' </summary>
    Friend Sub cmdFmwkInput_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim BrochureMode As Short
        Dim TryCount As Short
        On Error GoTo TRAPERROR
        Call CheckSpanInput()
        If CheckedSpanInfo = 0 Then
            TryCount = 0
            For n = 1 To NoofSpans
                If SpanLength(n) / SlabDepth(n) < 15 And lblIsCantilever(n).Text = "No" Then
                    BrochureMode = MsgBox("Span on depth ratio of span " & CStr(n) & " is less than 15 - Do you want to continue?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    If BrochureMode = MsgBoxResult.No Then
                        TryCount = TryCount + 1
                        If PrintSpanInfo = 0 Then
                            txtSpanLength(n).Focus()
                        End If
                        Exit For
                    End If
                Else
                    If SlabDepth(n) < FireSlabDepth Then
                        msg = MsgBox("Slab depth in span " & CStr(n) & " inadequate for fire resistance period", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        TryCount = TryCount + 1
                        If PrintSpanInfo = 0 Then
                            txtSlabDepth(n).Focus()
                        End If
                        Exit For
                    End If
                End If

                If DesignStandard = "BS" Then
                    If n = 1 And SupportWidth(n) < 50 And SupportWidth(n) > 0 Then
                        BrochureMode = MsgBox("End bearing width at support 1 inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        If BrochureMode = MsgBoxResult.Yes Then
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSupportWidth(n).Focus()
                            End If
                            Exit For
                        End If
                    End If
                    If n > 1 And n <= NoofSpans And RHSDeckEnd(n - 1) = 0 And SupportWidth(n) < 75 Then
                        BrochureMode = MsgBox("Internal bearing width at support " & CStr(n) & " inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        If BrochureMode = MsgBoxResult.Yes Then
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSupportWidth(n).Focus()
                            End If
                            Exit For
                        End If
                    End If

                    If n > 1 And n <= NoofSpans And RHSDeckEnd(n - 1) = 1 And SupportWidth(n) < 100 Then
                        BrochureMode = MsgBox("Internal bearing width at support " & CStr(n) & " inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        If BrochureMode = MsgBoxResult.Yes Then
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSupportWidth(n).Focus()
                            End If
                            Exit For
                        End If
                    End If

                    If n = NoofSpans And SupportWidth(n + 1) < 50 And SupportWidth(n + 1) > 0 Then
                        BrochureMode = MsgBox("End bearing width at support " & CStr(NoofSpans + 1) & " inadequate as per BS5950:4:1994 Clause 4.7. Do you want to change the value?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        If BrochureMode = MsgBoxResult.Yes Then
                            TryCount = TryCount + 1
                            If PrintSpanInfo = 0 Then
                                txtSupportWidth(n + 1).Focus()
                            End If
                            Exit For
                        End If
                    End If
                End If
            Next n
            If TryCount = 0 Then
                ' Creates the formwork form only on first use, clearing InitializeFormworkInput
                ' just for a new instance.
                If FormworkInputForm Is Nothing Then InitializeFormworkInput = False : FormworkInputForm = New FormworkInput
                Call FormworkInputForm.Show()
            End If
        End If
        Exit Sub
TRAPERROR: 'INPUT TEST FOR NUMBER WAS CANCELLED.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub
    Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click
        On Error GoTo TRAPERROR
        Exit Sub
TRAPERROR:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub
    Sub Load_MainForm()
        'Opens the main span dimension form...
        Dim mainscreen As String
        Dim readCompanyName As String
        readCompanyName = ""
        On Error GoTo TRAPERROR
        Dim fnum1 As Short
        ' FreeFile supplies an unused file number, so this read cannot clash with other open
        ' files.
        fnum1 = FreeFile()
        Dim filename3 As String

        ' The relative name resolves against the process working directory, not the application
        ' folder used for the bitmaps below. A missing file raises an error that the trap reports
        ' before saving.
        filename3 = "UserCHP.txt"
        FileOpen(fnum1, filename3, OpenMode.Input)
        ' Input reads delimited fields in order: the user name first, then the company name.
        Input(fnum1, UserName)
        Input(fnum1, readCompanyName)
        FileClose(fnum1)

        tCompanyName = readCompanyName

        ' An unset standard defaults to AS with Standard set to "Amended", which also turns off
        ' the BS bearing checks in the handlers.
        If DesignStandard = "" Then
            DesignStandard = "AS"
            Standard = "Amended"
        End If
        If DesignStandard = "AS" Then
            mainscreen = My.Application.Info.DirectoryPath & "\chpslab2.3asmainscreen.bmp"
        Else : mainscreen = My.Application.Info.DirectoryPath & "\mainv2bs.bmp"
        End If
        ' The status bar shows a licence line built from the two values just read from the file.
        msg = "Licensed to " & UserName & " of " & tCompanyName
        statusLabel.Text = msg
        TRY_Renamed = 0


        Me.Show()
        Exit Sub
TRAPERROR:
        'INPUT TEST FOR NUMBER WAS CANCELLED.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub
#End Region

''' <summary>
''' Runs every time the form gains activation, not only on its first show.
''' </summary>
Private Sub SpanInformation_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        PreviewShowWindow()
    End Sub

#Region "Functions"
    ''' <summary>
    ''' With Startup True only Exit is shown. With False the file commands appear, and the formwork,
    ''' draw and composite buttons are decided from the shared span arrays.
    ''' </summary>
    Sub ConfigureToolbar(Startup As Boolean)
        If Startup = True Then
            ToolNew1.Visible = False
            ToolOpen1.Visible = False
            toolSep1.Visible = False
            ToolSep2.Visible = False
            ToolSave1.Visible = False
            ToolSaveAs1.Visible = False
            FmwkInput.Visible = False
            CompositeInput.Visible = False
            cmdDrawInput.Visible = False
            ToolPrint.Visible = False
            ToolExit.Visible = True
        End If
        If Startup = False Then
            ToolNew1.Visible = True
            ToolOpen1.Visible = True
            toolSep1.Visible = True
            ToolSep2.Visible = True
            ToolSave1.Visible = True
            ToolSaveAs1.Visible = True
            ToolExit.Visible = True
            ' Base gate: at least one span, a positive first span length and depth, and positive
            ' widths at support 2 and support NoofSpans. Failing it hides the formwork and draw
            ' buttons.
            If NoofSpans > 0 And SpanLength(1) > 0 And SlabDepth(1) > 0 And SupportWidth(2) > 0 And SupportWidth(NoofSpans) > 0 Then
                If BandBeam = 1 Then
                    If NoofSpans > 1 Then
                        ' Each end qualifies either with a nonzero deck overhang or with a zero
                        ' support width. The left end also needs RHSDeckEnd(0) = 1 when support 1
                        ' has width.
                        If BandBeamDepth(1) > 0 And ((RHSDeckEnd(0) = 1 And LHSDeckOverhang(1) <> 0) Or SupportWidth(1) = 0) And ((SupportWidth(NoofSpans + 1) > 0 And RHSDeckOverhang(NoofSpans) <> 0) Or SupportWidth(NoofSpans + 1) = 0) And (SupportWidth(NoofSpans) > 0 And RHSDeckOverhang(NoofSpans - 1) <> 0) Then
                            FmwkInput.Visible = True
                            cmdDrawInput.Visible = True
                        Else
                            FmwkInput.Visible = False
                            cmdDrawInput.Visible = False
                        End If
                    ElseIf NoofSpans = 1 Then
                        ' With a single band-beam span, zero-width supports do not qualify. Both
                        ' the left overhang with RHSDeckEnd(0) = 1 and a positive right support
                        ' with its overhang are required.
                        If BandBeamDepth(1) > 0 And ((RHSDeckEnd(0) = 1 And LHSDeckOverhang(1) <> 0)) And ((SupportWidth(NoofSpans + 1) > 0 And RHSDeckOverhang(NoofSpans) <> 0)) Then
                            FmwkInput.Visible = True
                            cmdDrawInput.Visible = True
                        Else
                            FmwkInput.Visible = False
                            cmdDrawInput.Visible = False
                        End If
                    End If
                Else
                    ' And binds tighter than Or, so each end reads as (width positive and overhang
                    ' text filled) or width text exactly "0". Example: support 1 width 100 with a
                    ' blank overhang box fails, but a width text of "0" passes. Overhangs are
                    ' judged by text box content here, not stored values.
                    If (RHSDeckEnd(1) = 1 Or RHSDeckEnd(1) = 0) And (SupportWidth(1) > 0 And txtLHSDeckOverhang(1).Text <> "" Or txtSupportWidth(1).Text = "0") And (SupportWidth(NoofSpans + 1) > 0 And txtRHSDeckOverhang(NoofSpans).Text <> "" Or txtSupportWidth(NoofSpans + 1).Text = "0") Then
                        FmwkInput.Visible = True
                        cmdDrawInput.Visible = True
                    Else
                        FmwkInput.Visible = False
                        cmdDrawInput.Visible = False
                    End If
                End If
            Else
                FmwkInput.Visible = False
                cmdDrawInput.Visible = False
            End If
            ' Composite is offered only when a concrete density exists and the span input is
            ' unchanged. Otherwise it is hidden and the formwork button is tinted Cornsilk, a
            ' colour this method never sets back.
            If ConcDens(1) > 0 And SpanInputChanged = False Then
                CompositeInput.Visible = True
            Else
                CompositeInput.Visible = False
                FmwkInput.BackColor = Color.Cornsilk
            End If
            ' Print becomes visible whenever Startup is False, regardless of how complete the span
            ' data is.
            ToolPrint.Visible = True
        End If

    End Sub

#End Region
End Class
