' Drives the formwork and composite slab results window: the load handler sets up labels, logo,
' saved window size and which toolbar buttons show for the current view, and the resize handler
' rescales controls and drawn lines and then redraws that view. Shared globals carry state between
' handlers, chiefly CurrentForm (which view is showing), the formHeight/formWidth baseline, and
' the FormworkAnalOutputStarted and InitializeFormworkAnalOutput flags. Resize only rescales when
' InitializeFormworkAnalOutput is True, and only redraws once the load handler has finished and
' set FormworkAnalOutputStarted. Toolbar handlers switch CurrentForm, run the matching analysis or
' design routine, then call ConfigureToolbar so the buttons match the new view.
Partial Public Class FormworkAnalOutput
    Inherits System.Windows.Forms.Form


    Public Sub FormworkAnalOutput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo Form_Error
        ' Cleared first so that resize events raised by the size and window-state changes below
        ' rescale the form but do not redraw output until loading is done; an error jumps past the
        ' line that sets it back to True.
        FormworkAnalOutputStarted = False

        toolItemClosed = False

        ' Seeds the baseline that the resize handler divides by; it equals the minimum size, so a
        ' first resize to a saved height of 865 gives a vertical ratio of 865 / 692 = 1.25.
        formHeight = 692
        formWidth = 831
        Me.MinimumSize = New System.Drawing.Size(831, 692)

        ConfigureToolbar()

        ' When AuditPrint is True the labels, logo, status text, start counter and saved window
        ' size are all left untouched.
        If AuditPrint = False Then
            If SpanInputCheck.BandBeam = 1 Then
                Me.lblDeckEnds.Visible = True
            Else
                Me.lblDeckEnds.Visible = False
            End If

            'Company logo
            If SpanInputCheck.DesignStandard = "AS" Then
                ' The logo file is loaded from the application's folder; if it is missing, the
                ' exception goes to the error handler below.
                Me.PictLogo.Image = Bitmap.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "logoas.bmp"))
            Else
                Me.PictLogo.Image = Bitmap.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "logobs.bmp"))
            End If

            'up date the status bar in case there has been a license key upgrade
            Dim StatusBarText As String
            StatusBarText = "Licensed to " & SpanInputCheck.UserName & " of " & SpanInputCheck.tCompanyName
            Me.StatusLabelAnalOut.Text = StatusBarText

            'this is the first time through if form start = 1
            'if = 2 but it is analysing the spans then the design section above is the second time through
            'if = 2 and tabulated data is currently being displayed then it is first time through again
            'if = 2 and slab design has been done then it is design section 2nd time through
            SpanInputCheck.FormStartAnalOutput += 1S

            Me.lblProjectName.Text = ProjectName
            FntSize = 0
            ' A maximised saved state wins; otherwise each saved dimension is applied only if
            ' positive, so a zero keeps the designer size.
            If SpanInputCheck.AnalMaximised Then
                Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Else
                If SpanInputCheck.AnalFormHeight > 0 Then Me.Height = SpanInputCheck.AnalFormHeight
                If SpanInputCheck.AnalFormWidth > 0 Then Me.Width = SpanInputCheck.AnalFormWidth
            End If

            If CurrentForm = CurrentFormEnum.CompositeAnalysisResults Or CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
            End If
        End If

        '**************************
        'CurrentForm is the output display currently showing on the screen at any stage
        'CurrentForm is set in other routines so that the whole screen/form can be refreshed when a menu option is selected to change the screen.
        'It is also set here because the first time through it will be set to nothing and must be set to the default which is the last output screen showing.
        '**************************

        Select Case CurrentForm
            Case CurrentFormEnum.FormworkAnalysisResults

                Me.lblCurrentSpan.Visible = True
                Me.labelFormworkMode.Visible = True

                FormworkAnalOutputForm.Tag = "Formwork Analysis Results"

                Me.BackToFmwk.Visible = True

                Me.BacktoSpans.Visible = True

                ' PropType values other than 1 or 2 leave the button caption as it was.
                If SpanInputCheck.PropType = 1 Then
                    Me.ChangePropPos.Text = "Change Prop Position"
                ElseIf SpanInputCheck.PropType = 2 Then
                    Me.ChangePropPos.Text = "Change Frame Position"
                End If


                'check if any span has props
                Dim any2400 As Boolean
                any2400 = False
                ' Stops at the first span with any props; spans are numbered from 1.
                For SpanNumber As Integer = 1 To SpanInputCheck.NoofSpans
                    If FormworkCalculations.NoofProps(SpanNumber) > 0 Then
                        any2400 = True
                        Exit For
                    End If
                Next

                ' With several blocks both navigation buttons show, and the one pointing past
                ' either end is hidden: with 3 blocks and XCount = 3, Previous shows and Next is
                ' hidden. A block count of 0 matches neither branch and leaves visibility
                ' unchanged.
                If SpanInputCheck.NoofBlocks > 1 Then
                    Me.PreviousBlock.Visible = True
                    Me.NextBlock.Visible = True
                    If SpanInputCheck.XCount = 1 Then Me.PreviousBlock.Visible = False
                    If SpanInputCheck.XCount = SpanInputCheck.NoofBlocks Then Me.NextBlock.Visible = False
                ElseIf SpanInputCheck.NoofBlocks = 1 Then
                    Me.PreviousBlock.Visible = False
                    Me.NextBlock.Visible = False
                End If


                ' Runs after ConfigureToolbar, so this visibility, based on any props at all,
                ' replaces the one ConfigureToolbar set from ProvProp; the Enabled state it set is
                ' kept.
                If any2400 = True Then
                    Me.ChangePropPos.Visible = True
                Else
                    Me.ChangePropPos.Visible = False
                End If


                Me.FmwkDesign.Visible = True

            Case CurrentFormEnum.CompositeAnalysisResults

            Case CurrentFormEnum.CompositeSlabDesign

        End Select

        ' For block 2 of 3 this reads "Current Block: 2 of (3)".
        Me.lblCurrentSpan.Text = "Current Block: " & SpanInputCheck.XCount & " of (" & SpanInputCheck.NoofBlocks & ")"

        FormworkAnalOutputStarted = True

        Exit Sub
Form_Error:
        ' A cancel ends the handler quietly; any other error shows its message and saves the
        ' project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northwind Structural Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' Called from the load handler, after each toolbar command and on every toolbar click; only
    ''' the formwork results view changes any buttons, the two composite views leave them as they
    ''' are.
    ''' </summary>
    Sub ConfigureToolbar()

        Select Case CurrentForm

            Case CurrentFormEnum.FormworkAnalysisResults

                Me.BacktoSpans.Visible = True

                'Ability to change prop positions should be switched off initially

                If SpanInputCheck.ProvProp = 1 Then
                    ' The button shows but starts disabled, and is enabled only if some span has a
                    ' prop that is not an edge prop: a span with 2 props, both at the edges, gives
                    ' 2 − 2 = 0 and does not count.
                    Me.ChangePropPos.Visible = True
                    Me.ChangePropPos.Enabled = False

                    For SpanNumber As Integer = 1 To SpanInputCheck.NoofSpans
                        If FormworkCalculations.NoofProps(SpanNumber) - FormworkCalculations.NoofEdgeProps(SpanNumber) > 0 Then
                            Me.ChangePropPos.Enabled = True
                            Exit For
                        End If
                    Next
                Else
                    Me.ChangePropPos.Visible = False
                End If


                Me.FmwkDesign.Visible = True

                Me.BackToFmwk.Visible = True

            Case CurrentFormEnum.CompositeSlabDesign

            Case CurrentFormEnum.CompositeAnalysisResults


        End Select

    End Sub

    ''' <summary>
    ''' Does nothing until InitializeFormworkAnalOutput is set, and that flag is cleared when the
    ''' user returns to span input.
    ''' </summary>
    Private Sub FormworkAnalOutput_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        If InitializeFormworkAnalOutput = True Then

            ' Despite the names, wid holds the height ratio and hgt the width ratio; hgt is passed
            ' in the ScaleWidth position, so widening from 831 to 1662 pixels doubles every X
            ' coordinate.
            Dim wid As Double = Me.Height / formHeight
            Dim hgt As Double = Me.Width / formWidth

            ScaleControls(Me, hgt, wid)
            ' Leaves before the baseline is updated, so the next resize ratio is still measured
            ' against the size stored before this event.
            If ReturnFromMinimize = True Then Exit Sub

            ScaleLines(Me, hgt, wid)

            ' The new size becomes the baseline, so each resize scales by its ratio to the
            ' previous size rather than to the designer size.
            formHeight = Me.Height
            formWidth = Me.Width

            If FormworkAnalOutputStarted = True Then


                ' Each composite view is redrawn by rebuilding its images and rerunning its
                ' routine, the same sequence its toolbar handler uses.
                If CurrentForm = CurrentFormEnum.CompositeAnalysisResults Then
                    PrepareImages()
                    AnalyseSlab()
                End If

                If CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                    PrepareImages()
                    toolCompositeSlab_Click(New System.Object, New System.EventArgs)
                End If

                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                    'dont need to call DefineDisplayAreaFmwk because when resize occurs any call to draw output must be preceded by a define call in any case
                    Call DrawOutputFmwk()

                End If

            End If

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Multiplies both endpoints of each drawn line by the ratios and rounds to whole pixels with
    ''' CInt, so a line at X1 = 100 becomes 200 at ratio 2. Rounding happens on every resize, so
    ''' repeated resizes can drift a line by a pixel or so. The sender argument is not used.
    ''' </summary>
    Sub ScaleLines(ByVal sender As Object, ByVal ScaleWidth As Double, ByVal ScaleHeight As Double)

        With LineDefShape
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With LineReaction
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With LinePermSup1
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With LinePermSup2
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With LinePermSup3
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With LinePermSup4
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With LineProp1
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With LineProp2
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With lineUDL
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With lineNegMom
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With LinePosMom
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With Line3kPa
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

        With LineBending
            .X1 = CInt((.X1 * ScaleWidth))
            .X2 = CInt((.X2 * ScaleWidth))
            .Y1 = CInt((.Y1 * ScaleHeight))
            .Y2 = CInt((.Y2 * ScaleHeight))
        End With

    End Sub

    ''' <summary>
    ''' Closes and releases the design windows this form opened, then shows span input again only
    ''' when no design or formwork input window is still held.
    ''' </summary>
    Private Sub FormworkAnalOutput_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Not FormworkDesignForm Is Nothing Then
            FormworkDesignForm.Close()
            FormworkDesignForm = Nothing
        End If

        If Not CompDesignForm Is Nothing Then
            CompDesignForm.Close()
            CompDesignForm = Nothing
        End If

        ' The first two references were just cleared above, so in practice FormworkInputForm alone
        ' decides whether span input reappears.
        If CompDesignForm Is Nothing And FormworkDesignForm Is Nothing And FormworkInputForm Is Nothing Then SpanInformationForm.Show()

    End Sub

    ''' <summary>
    ''' Switches to the composite analysis view. The view flag, Composite and the cleared zoom are
    ''' set before PrepareImages and AnalyseSlab run, and the audit and summary entries are hidden
    ''' because they belong to the slab design view.
    ''' </summary>
    Private Sub toolAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo Form_Error

        toolItemClosed = True
        CurrentForm = CurrentFormEnum.CompositeAnalysisResults

        Composite = 1S
        ZoomSpan = ""

        x1 = 1

        PrepareImages()
        AnalyseSlab()
        FormworkAnalOutputForm.toolAudit.Visible = False
        FormworkAnalOutputForm.ToolSummaryMenu.Visible = False
        ConfigureToolbar()

        Exit Sub
Form_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northwind Structural Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' Also called directly by the resize handler to redraw the slab design view. The design
    ''' standard selects the AS or BS design routine, and the audit and summary entries show only if
    ''' the shared form instance exists.
    ''' </summary>
    Private Sub toolCompositeSlab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo Form_Error
        PrepareImages()
        toolItemClosed = False
        CurrentForm = CurrentFormEnum.CompositeSlabDesign

        If SpanInputCheck.DesignStandard = "AS" Then
            SlabDesignAS()
        Else
            SlabDesignBS()
        End If

        If Not FormworkAnalOutputForm Is Nothing Then
            FormworkAnalOutputForm.toolAudit.Visible = True
            FormworkAnalOutputForm.ToolSummaryMenu.Visible = True
            ConfigureToolbar()
        End If

        Exit Sub
Form_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northwind Structural Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub


    ''' <summary>
    ''' Clears any zoomed span before producing the tabulated output, then refreshes the toolbar.
    ''' </summary>
    Private Sub toolTabulated_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo Form_Error
        toolItemClosed = True
        ZoomSpan = ""
        TabulatedOutput()
        ConfigureToolbar()
        Exit Sub
Form_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northwind Structural Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' Opens the prop-position dialog modally, so this handler does not go on until the dialog
    ''' closes.
    ''' </summary>
    Private Sub toolChangePropPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo Form_Error

        PropPosChange = 1

        'put the original span details into PrevBlock ... so can use them in ChangePropPos
        Dim SpanNumber, BlockNumber As Int16
        ' Copies every span of every block, blocks 1 to NoofBlocks and spans 1 to SpansInBlock of
        ' each, so the dialog keeps the layout from before the user's edits.
        For BlockNumber = 1 To SpanInputCheck.NoofBlocks
            For SpanNumber = 1 To SpanInputCheck.SpansInBlock(BlockNumber)
                PrevBlockSpan(BlockNumber, SpanNumber) = BlockSpan(BlockNumber, SpanNumber)
            Next
        Next

        ' An existing dialog instance is reused and repainted rather than created again.
        If ChangePropPosForm Is Nothing Then
            ChangePropPosForm = New ChangePropPos()
        Else
            ChangePropPosForm.Refresh()
        End If

        ChangePropPosForm.ShowDialog()

        Exit Sub

Form_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northwind Structural Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    Private Sub toolFormworkLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Span As Object = 0
        On Error GoTo Form_Error
        toolItemClosed = True

        ' The prop-position dialog is closed first so it cannot stay open beside the design
        ' window.
        If ChangePropPosForm IsNot Nothing Then
            ChangePropPosForm.Close()
            ChangePropPosForm = Nothing
        End If

        Composite = 0S
        Formwork = 1S

        ' Clears the current block's design flag before DesignFormwork runs for that block.
        DesignOK(XCount) = 0S
        DesignFormwork()
        FormworkDesignForm.Text = "Formwork Design Results for Block of Spans " & XCount
        FormworkDesignForm.lblProjectName.Text = ProjectName
        ' The block label is filled only when there is more than one block; with a single block it
        ' keeps its designer text.
        If SpanInputCheck.NoofBlocks > 1 Then
            FormworkDesignForm.lblCurrentBlock.Text = "Current Block: " & XCount & " of (" & SpanInputCheck.NoofBlocks & ")"
        End If

        toolItemClosed = False

        ' Sets up the design window's block navigation before it is shown.
        FormworkDesignForm.ProcessPrevAndNext()

        FormworkDesignForm.Show()

        Exit Sub

Form_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northwind Structural Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Call ConfigureToolbar()

    End Sub


    ''' <summary>
    ''' Returns to span input. It closes the shared output form and clears
    ''' InitializeFormworkAnalOutput so later resize events on this form no longer rescale or
    ''' redraw.
    ''' </summary>
    Private Sub toolSpanInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo Form_Error

        toolItemClosed = False

        If toolItemClosed = False Then
            SpanInformationForm.Visible = True
        End If

        ' Unload FormworkAnalysisOutput
        FormworkAnalOutputForm.Close()
        InitializeFormworkAnalOutput = False

        If (SpanInputCheck.NoofSpans = 1 And SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0) Or (SpanInputCheck.NoofSpans > 1 And SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.NegReoCentre(2) > 0 And SpanInputCheck.ConcStrength(SpanInputCheck.NoofSpans) > 0 And SpanInputCheck.ConcDens(SpanInputCheck.NoofSpans) > 0 And SpanInputCheck.NegReoCentre(SpanInputCheck.NoofSpans) > 0) Then
        End If

        SpanInformationForm.Refresh()

        Exit Sub
Form_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northwind Structural Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' Prints the current view without the toolbar buttons: it records which buttons are visible,
    ''' hides them, tags the form with a title for the view, prints, then shows the recorded buttons
    ''' again.
    ''' </summary>
    Private Sub toolCurrentForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolCurrentForm.Click

        Dim wButtonList As String
        On Error GoTo Form_Error

        'first reset the panel display
        Me.labelFormworkMode.Visible = False

        'collect the visible buttons in a string
        If Me.BacktoSpans.Visible Then wButtonList = wButtonList & "1"
        ' wButtonList starts as Nothing, which concatenates as an empty string, so with all six
        ' buttons visible the list reads "1,4,6,8,9,12".
        If Me.BackToFmwk.Visible Then wButtonList = wButtonList & ",4"
        If Me.FmwkDesign.Visible Then wButtonList = wButtonList & ",6"
        If Me.NextBlock.Visible Then wButtonList = wButtonList & ",8"
        If Me.PreviousBlock.Visible Then wButtonList = wButtonList & ",9"
        If Me.ChangePropPos.Visible Then wButtonList = wButtonList & ",12"

        ' InStr returns the match position, and any position above zero counts as True; "1" also
        ' matches inside ",12", which at worst hides a button that is already hidden.
        If InStr(wButtonList, "1") Then
            Me.BacktoSpans.Visible = False
        End If
        If InStr(wButtonList, ",2") Then
        End If
        If InStr(wButtonList, ",3") Then
        End If
        If InStr(wButtonList, ",4") Then
            Me.BackToFmwk.Visible = False
        End If
        If InStr(wButtonList, ",5") Then
        End If
        If InStr(wButtonList, ",6") Then
            Me.FmwkDesign.Visible = False
        End If
        If InStr(wButtonList, ",7") Then
        End If
        If InStr(wButtonList, ",8") Then
            Me.NextBlock.Visible = False
        End If
        If InStr(wButtonList, ",9") Then
            Me.PreviousBlock.Visible = False
        End If
        If InStr(wButtonList, ",10") Then
        End If

        If InStr(wButtonList, ",11") Then
        End If

        If InStr(wButtonList, ",12") Then
            Me.ChangePropPos.Visible = False
        End If

        If CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
            Me.Tag = "Composite Slab Design Results"
        ElseIf CurrentForm = CurrentFormEnum.CompositeAnalysisResults Then
            Me.Tag = "Composite Slab Analysis Results"
        ElseIf CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
            Me.Tag = "Formwork Analysis Results"
        End If

        ''printing



        Call Printing.Print(Me)

        ''rest

        If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
            Me.labelFormworkMode.Visible = True
        Else
            Me.labelFormworkMode.Visible = False
        End If

        panelCover.Visible = False

        ' Requires the "1" at position 1, where only the BacktoSpans entry can be, so a list of
        ' ",12" alone does not bring BacktoSpans back.
        If InStr(wButtonList, "1") = 1 Then
            Me.BacktoSpans.Visible = True
        End If
        If InStr(wButtonList, ",2") Then
        End If
        If InStr(wButtonList, ",3") Then
        End If
        If InStr(wButtonList, ",4") Then
            Me.BackToFmwk.Visible = True
        End If
        If InStr(wButtonList, ",5") Then
        End If
        If InStr(wButtonList, ",6") Then
            Me.FmwkDesign.Visible = True
        End If
        If InStr(wButtonList, ",7") Then
        End If
        If InStr(wButtonList, ",8") Then
            Me.NextBlock.Visible = True
        End If
        If InStr(wButtonList, ",9") Then
            Me.PreviousBlock.Visible = True
        End If
        If InStr(wButtonList, ",10") Then
        End If

        If InStr(wButtonList, ",11") Then
        End If


        If InStr(wButtonList, ",12") Then
            Me.ChangePropPos.Visible = True
        End If

        Exit Sub

Form_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northwind Structural Supplies for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub


End Class
