' Runs the navigation and zoom buttons of the composite analysis output form, moving the user
' between formwork input, composite input, formwork design, analysis and design views. The
' handlers work through shared global state (MovePropsThisTime, MoveProps, Composite, Formwork,
' ZoomSpan, CurrentForm, toolItemClosed), setting flags before they rerun analysis, design or
' image routines, so the order of these steps matters. Leaving for formwork input can first roll
' block spans, supports, bearings, slab depths and prop counts back to their Prev* snapshots. The
' design and zoom handlers rerun SlabDesignAS or SlabDesignBS and then reset the toolbar and the
' zoom buttons. Most handlers share one error path: an error whose text is the cancel message
' exits quietly, and any other is shown before the project is saved.
Option Strict Off
Option Explicit On

Partial Public Class CompAnalOutput
    Inherits System.Windows.Forms.Form

    Private Sub BackToFmwk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo ErrHandler
        ' Starts True, and any block whose FormworkCalculations.DesignOK entry is 0 makes it
        ' False; for example, block flags 1, 0, 1 give False, so one failing block stops the save.
        Dim DesignOK As Boolean = True
        Dim ctr As Integer
        Dim ctr2 As Integer

        ' The save question comes up only when props were moved during this visit, and
        ' MovePropsThisTime is cleared afterwards so a later visit does not ask again.
        If MovePropsThisTime = True Then
            If MoveProps = True Then
                For ctr = 1 To NoofBlocks
                    If FormworkCalculations.DesignOK(ctr) = 0 Then DesignOK = False
                Next ctr

                ' If the design is OK but CanSavePropMove is False, no branch runs and MoveProps
                ' keeps its value.
                If DesignOK = True And CanSavePropMove = True Then
                    msg = MsgBox("Do you want to save the changed prop spans?", MsgBoxStyle.YesNoCancel, "Obsatra JalroLia® Slab Designer™")
                    ' The dialog result in msg is compared through its string form against each
                    ' button constant.
                    If msg = CStr(vbNo) Then
                        MoveProps = False
                        ' Answering No rolls every block back to the Prev* snapshot; the span
                        ' count is restored first so the inner loop runs over the previous number
                        ' of spans.
                        For ctr = 1 To NoofBlocks
                            SpansInBlock(ctr) = PrevNoofSpans(ctr)
                            For ctr2 = 1 To SpansInBlock(ctr)
                                BlockSpan(ctr, ctr2) = PrevBlockSpan(ctr, ctr2)
                                BlockSupportWidth(ctr, ctr2) = PrevSupportWidth(ctr, ctr2)
                                BlockBearing(ctr, ctr2) = PrevBlockBearing(ctr, ctr2)
                                BlockSlabDepth(ctr, ctr2) = PrevSlabDepth(ctr, ctr2)
                                ' OriginalSpanNo is restored before it is used below as the index
                                ' into the prop counts.
                                OriginalSpanNo(ctr, ctr2) = FormworkCalculations.PrevOriginalSpanNo(ctr, ctr2)

                                ' Supports and bearings have one more entry than spans, so after
                                ' the last span the closing entry is restored as well; with 3
                                ' spans this is index 4.
                                If ctr2 = SpansInBlock(ctr) Then
                                    BlockSupportWidth(ctr, ctr2 + 1) = PrevSupportWidth(ctr, ctr2 + 1)
                                    BlockBearing(ctr, ctr2 + 1) = PrevBlockBearing(ctr, ctr2 + 1)
                                End If

                                ' Prop counts are kept per original span number, so the restored
                                ' OriginalSpanNo selects the entry.
                                NoofProps(OriginalSpanNo(ctr, ctr2)) = PrevNoofProps(OriginalSpanNo(ctr, ctr2))
                            Next ctr2
                        Next ctr

                    ElseIf msg = CStr(vbYes) Then
                        MoveProps = True
                        SavedProps = True
                    ElseIf msg = CStr(vbCancel) Then
                        ' Cancel keeps this form open with MovePropsThisTime still set, so the
                        ' question is asked again on the next click.
                        Exit Sub
                    End If

                ElseIf DesignOK = False Then
                    ' MoveProps is cleared before the button is checked, so even Cancel leaves it
                    ' False.
                    msg = MsgBox("The prop changes will not be saved as design is unsatisfactory", MsgBoxStyle.OkCancel, "Obsatra JalroLia® Slab Designer™")
                    MoveProps = False
                    If msg = CStr(vbCancel) Then
                        Exit Sub
                    End If
                End If
            End If
            MovePropsThisTime = False
        End If

        ThisExit()
        ' An existing formwork input form is made visible again, and a new one is created only
        ' when none exists.
        If FormworkInputForm Is Nothing Then
            FormworkInputForm = New FormworkInput()
            FormworkInputForm.Show()
        Else
            FormworkInputForm.Visible = True
        End If
        CompAnalOutputForm.Close()
        ' Cleared after closing so the output form is set up again the next time it opens.
        InitializeCompAnalOutput = False
        Exit Sub
ErrHandler:
        ' The error's message text is compared with the cancel text so that a cancel exits
        ' silently; any other error is shown, followed by a notice, and then SaveProject runs.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub ChangePropPos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChangePropPos.Click
        On Error GoTo ErrHandler
        Dim ctr As Short
        Dim ctr2 As Short

        ' Marks that prop positions are being edited, and the current block spans are copied into
        ' PrevBlockSpan before the dialog can change them.
        PropPosChange = 1
        For ctr = 1 To NoofBlocks
            For ctr2 = 1 To SpansInBlock(ctr)
                FormworkCalculations.PrevBlockSpan(ctr, ctr2) = BlockSpan(ctr, ctr2)
            Next ctr2
        Next ctr

        ' The dialog is created once and refreshed on later clicks; ShowDialog is modal, so this
        ' handler waits until it closes.
        If ChangePropPosForm Is Nothing Then
            ChangePropPosForm = New Global.JalroLia.ChangePropPos()
        Else
            ChangePropPosForm.Refresh()
        End If
        ChangePropPosForm.ShowDialog()
        Exit Sub

ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub PreviousBlock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo ErrHandler
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub NextBlock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo ErrHandler
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    ''' <summary>
    ''' Switches to formwork mode and reruns the formwork design for block XCount, then shows the
    ''' results form.
    ''' </summary>
    Private Sub FmwkDesign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim result As Object = 0

        On Error GoTo ErrHandler

        toolItemClosed = True
        ' The prop position dialog is closed and released so the next ChangePropPos click builds a
        ' fresh one.
        If ChangePropPosForm IsNot Nothing Then
            ChangePropPosForm.Close()
            ChangePropPosForm = Nothing
        End If

        Composite = 0
        Formwork = 1
        ' Composite 0 with Formwork 1 selects the formwork path, and the previous result for block
        ' XCount is cleared before DesignFormwork runs.
        FormworkCalculations.DesignOK(XCount) = 0

        Call DesignFormwork()
        FormworkDesignForm.Text = "Formwork Design Results for Block of Spans " & XCount
        FormworkDesignForm.lblProjectName.Text = ProjectName
        ' The block counter is shown only for several blocks, e.g. "Current Block: 2 of (3)".
        If NoofBlocks > 1 Then
            FormworkDesignForm.lblCurrentBlock.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        End If
        ' toolItemClosed stays True while forms change and returns to False before the results
        ' form is set up and shown.
        toolItemClosed = False
        FormworkDesignForm.ProcessPrevAndNext()
        FormworkDesignForm.Show()
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub BacktoComp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BacktoComp.Click
        On Error GoTo ErrHandler

        toolItemClosed = True
        If CompositeInputForm IsNot Nothing Then
            ' The old composite input form is flagged and closed, and a new instance always
            ' replaces it.
            InitializeCompositeInput = False
            CompositeInputForm.Close()
        End If
        CompositeInputForm = New CompositeInput()
        CompositeInputForm.Show()
        If FormPointLoadForm IsNot Nothing Then
            InitializeFormPointload = False
            FormPointLoadForm.Close()
        End If
        Me.Close()

        ' This runs after Me.Close, so it relies only on the shared SpanInformationForm reference.
        If SpanInformationForm.Visible = True Then
            SpanInformationForm.Hide()
        End If

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub CompDesign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CompDesignButton.Click
        On Error GoTo ErrHandler

        ' Moves from the analysis view to the design view: images are prepared before the design
        ' routine draws on them.
        Call PrepareImages()
        toolItemClosed = False
        CurrentForm = CurrentFormEnum.CompositeSlabDesign
        Me.CompDesignButton.Visible = False
        Me.TabResults.Visible = True
        Me.BacktoAnalysis.Visible = True
        ' "AS" selects SlabDesignAS, and any other value, including an empty one, runs
        ' SlabDesignBS.
        If DesignStandard = "AS" Then SlabDesignAS() Else SlabDesignBS()
        If CompAnalOutputForm IsNot Nothing Then
            CompAnalOutputForm.toolAudit.Visible = True
            CompAnalOutputForm.ToolSummaryMenu.Visible = True
            Call ConfigureToolbar()
        End If

        ' Visibility is set again after the design run.
        Me.BacktoAnalysis.Visible = True
        Me.TabResults.Visible = True
        Me.CompDesignButton.Visible = False

        ' Zooming to one span is offered only when there is more than one span, and ZoomAll stays
        ' hidden while the whole slab is shown.
        If NoofSpans > 1 Then
            Me.ZoomOne.Visible = True
            Me.ZoomOne.Enabled = True
        Else
            Me.ZoomOne.Visible = False
        End If
        Me.ZoomAll.Visible = False
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub TabResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabResults.Click
        ' The form is hidden before the error handler is set, so a failure here is not caught by
        ' it.
        Me.Hide()
        On Error GoTo ErrHandler
        toolItemClosed = True
        ' An active span zoom is cleared and the full image rebuilt before the tabulated output is
        ' produced.
        If ZoomSpan <> "" Then
            ZoomSpan = ""
            Call PrepareZoomImage()
        End If
        TabulatedOutput()
        Call ConfigureToolbar()

        If NoofSpans > 1 Then
            Me.ZoomOne.Visible = True
        Else
            Me.ZoomOne.Visible = False
        End If
        Me.ZoomAll.Visible = False
        Exit Sub

ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub BacktoAnalysis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BacktoAnalysis.Click
        On Error GoTo ErrHandler
        toolItemClosed = True
        ' Returns to the analysis view: composite mode is set, the zoom is cleared and the slab is
        ' reanalysed.
        CurrentForm = CurrentFormEnum.CompositeAnalysisResults
        Composite = 1
        ZoomSpan = ""

        x1 = 1.0#
        Call PrepareImages()
        AnalyseSlab()
        ' Audit, summary and zoom controls belong to the design view, so they are hidden and
        ' disabled here.
        CompAnalOutputForm.toolAudit.Visible = False
        CompAnalOutputForm.ToolSummaryMenu.Visible = False
        Me.ZoomOne.Enabled = False
        Me.ZoomAll.Enabled = False
        Call ConfigureToolbar()
        Me.BacktoAnalysis.Visible = False
        Me.CompDesignButton.Visible = True
        Me.TabResults.Visible = False
        Me.ZoomOne.Visible = False
        Me.ZoomAll.Visible = False

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub ZoomAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ZoomAll.Click
        On Error GoTo ErrHandler
        ' Clears the span zoom, rebuilds the full image and reruns the design for the whole slab.
        ZoomSpan = ""
        Call PrepareZoomImage()

        If DesignStandard = "AS" Then SlabDesignAS() Else SlabDesignBS()

        Call ConfigureToolbar()
        Me.ZoomAll.Visible = False
        If NoofSpans > 1 Then
            Me.ZoomOne.Visible = True
            Me.ZoomOne.Enabled = True
        Else
            Me.ZoomOne.Visible = False
        End If
        Exit Sub

ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub ZoomOne_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ZoomOne.Click
        On Error GoTo ErrHandler
        ' 0 means no answer yet; a blank entry becomes -1 and a non-numeric one -2, both outside 1
        ' to NoofSpans. With NoofSpans 4, an entry of 6 shows the message and prompts again, while
        ' 2 zooms to span 2.
        ZoomSpan = 0
        While ZoomSpan = 0
            ZoomSpan = InputBox("Enter the number of the span for zooming", "Obsatra JalroLia® Slab Designer™", "")
            If ZoomSpan = "" Then ZoomSpan = -1
            If IsNumeric(ZoomSpan) = False Then ZoomSpan = -2
            ' A valid span leaves ZoomSpan non-zero, so the loop ends after this pass.
            If ZoomSpan >= 1 And ZoomSpan <= NoofSpans Then
                Me.ZoomOne.Enabled = False
                Me.ZoomAll.Enabled = True
                Call PrepareZoomImage()
                If DesignStandard = "AS" Then SlabDesignAS() Else SlabDesignBS()
                Call ConfigureToolbar()
            Else
                If ZoomSpan < 1 Or ZoomSpan > NoofSpans Then
                    ' A blank entry leaves without a message and with the buttons unchanged.
                    If ZoomSpan = -1 Then Exit Sub
                    msg = "Invalid entry/number. Please enter a value between 1 and " & NoofSpans
                    msg = MsgBox(msg, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    ' Resetting to 0 keeps the loop prompting.
                    ZoomSpan = 0
                End If
            End If
        End While
        ' After a zoom, only ZoomAll is offered to return to the full view.
        Me.ZoomOne.Visible = False
        Me.ZoomAll.Visible = True
        Exit Sub

ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    Private Sub Help_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Help.Click
        ' Any other CurrentForm value opens no help, and this handler has no error handler.
        Select Case CurrentForm

            Case CurrentFormEnum.CompositeAnalysisResults
                ThisHelpFile = "CompAnalOutputHelp.rtf"
                ThisTitle = "Composite slab analysis output help tips"
                HelpForm.Show()

            Case CurrentFormEnum.CompositeSlabDesign
                ThisHelpFile = "CompDesOutputHelp.rtf"
                ThisTitle = "Composite slab design output help tips"
                HelpForm.Show()

        End Select
    End Sub
End Class
