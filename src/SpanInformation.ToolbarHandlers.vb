Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

    Private Sub toolOpen1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolOpen1.Click
        On Error GoTo ErrorHandler

        txtProjectName.Focus()

        'If the current project has not been saved yet ask if the user wants to save the existing project or cancel.
        'If not canceled continue to Open.

        If SpanInputCheck.ProjectName <> vbNullString And SpanInputCheck.ProjectSaved = 0 Then
            msg = MsgBox("Do you want to save the current project?", MsgBoxStyle.YesNoCancel, "Obsatra JalroLia® Slab Designer™")

            Cancelled = 0
            ' SaveProject is repeated until ProjectSaved becomes nonzero or Cancelled becomes 1.
            ' Nothing in the loop body changes msg, so one of those two flags must change for the
            ' loop to end.
            While msg = CStr(MsgBoxResult.Yes) And SpanInputCheck.ProjectSaved = 0 And Cancelled = 0
                SavingProjectsOpen.Title = "Saving a Obsatra JalroLia® Slab Design Project"
                SaveProject()   'Save An Project File
            End While

            ' Cancelled is reset before leaving, so the next Open or Save starts without a stale
            ' cancel.
            If msg = CStr(MsgBoxResult.Cancel) Or Cancelled = 1 Then
                Cancelled = 0
                Exit Sub
            ElseIf msg = CStr(MsgBoxResult.No) Then
                'Do Nothing
            End If
        End If
        'Else continue to Open.

        'Open was selected

        ClearControls()
        ' The current project is cleared before the file dialog opens. If the user cancels the
        ' dialog, the previous project is already gone, and OpenCancelledOnNew has to deal with
        ' the empty state.
        CloseInputForms()
        NewProject()
        SavingProjectsOpen.Filter = "Belrera project files (*.cdk)|*.cdk|All Files (*.*)|*.*"
        ' Only an existing file can be chosen for opening.
        SavingProjectsOpen.CheckFileExists = True
        SavingProjectsOpen.Title = "Opening a Obsatra JalroLia® Slab Design Project"    'Open an Project File
        OpenProject()

        If UserAction = 2 Then     'Cancelled file selection.
            System.Windows.Forms.Application.DoEvents()

            'Disable the Save/Save As Toolbar buttons, menu items, as there is currently no project to save
            If Not ToolSave1.Visible Then
                OpenCancelledOnNew()
            Else

                OpenCancelledOnNew()
            End If
            Exit Sub
        End If

        ConfigureToolbar(False)

        If SpanInputCheck.CrackControl = "Light" Then SpanInputCheck.CrackControl = "Minor"     'Light is finished product for Minor crack control

        'This portion of coding ensures no change to the Minimum Reinforcement is detected when the Reinforcement form is first opened (InitializeComposite = 2), without the user first altering
        'Crack Control, Fire Resistance Period of Slab Span.
        cmdDraw_Click(New Object, New EventArgs())
        System.Windows.Forms.Application.DoEvents()
        ' These flags are set after the redraw and DoEvents, so events raised while the loaded
        ' values were drawn have already run.
        NoSpanLengthChange = 1
        NoSlabDepthChange = 1
        NoSupportWidthChange = 1
        NoBandBeamDepthChange = 1
        LHSValid = True
        RHSValid = True
        toolDrawInput_Click_1(Me, New System.EventArgs)

        Exit Sub
ErrorHandler:
        ' Cancel is detected by matching the text of the error message, so this path depends on
        ' that exact string.
        If ErrorToString(Err.Number) = "Cancel was selected." Then    'User Pressed Cancel
            Exit Sub
        Else
            'There is an error in Visual Basic preventing further execution.

            'But allow the user to keep working if they so choose.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' Every other error ends with the project being saved, after the user has been told.
            SaveProject()
            Exit Sub
        End If
    End Sub


    Public Sub ClearControls()
        Dim i As Integer

        txtProjectName.Text = ""
        ' Span 1 fields are emptied but stay visible. Spans 2 to 10 and their supports are hidden
        ' in the loop below.
        txtNoofSpans.Text = ""
        txtSpanLength(1).Text = ""
        txtSlabDepth(1).Text = ""
        txtLHSDeckOverhang(1).Text = ""
        txtLHSDeckOverhang(1).Visible = True
        txtSupportWidth(1).Text = ""
        txtBandBeamDepth(1).Text = ""
        txtBandBeamDepth(1).Visible = False
        txtRHSDeckEnd(1).Text = ""
        txtRHSDeckEnd(0).Text = ""
        txtRHSDeckOverhang(1).Text = ""
        txtRHSDeckOverhang(1).Visible = True
        lblIsCantilever(1).Text = ""
        lblBandBeamDepth.Visible = False
        Picture1.Image = Nothing
        ' Supports are indexed one above spans, so this loop reaches support 11. Support 2 is
        ' emptied but its visibility is left as it is.
        For i = 2 To 10
            LblSpanNo(i).Visible = False
            txtSpanLength(i).Visible = False
            txtSpanLength(i).Text = ""
            txtSlabDepth(i).Visible = False
            txtSlabDepth(i).Text = ""
            txtBandBeamDepth(i).Visible = False
            txtBandBeamDepth(i).Text = ""
            txtLHSDeckOverhang(i).Visible = False
            txtLHSDeckOverhang(i).Text = ""
            txtRHSDeckOverhang(i).Visible = False
            txtRHSDeckOverhang(i).Text = ""
            lblIsCantilever(i).Visible = False
            txtRHSDeckEnd(i).Visible = False
            txtRHSDeckEnd(i).Text = ""
            lblSupportNo(i + 1).Visible = False
            txtSupportWidth(i).Text = ""
            txtSupportWidth(i + 1).Visible = False
            txtSupportWidth(i + 1).Text = ""
            lblIsCantilever(i).Visible = False
            lblIsCantilever(i).Text = ""
        Next i
        txtBandBeamDepth(11).Visible = False
        txtBandBeamDepth(11).Text = ""
        txtRHSDeckEnd(10).Visible = False
        txtRHSDeckEnd(10).Text = ""
        txtRHSDeckOverhang(10).Text = ""
        cmdDrawInput.Visible = False
        FmwkInput.Visible = False
        CompositeInput.Visible = False
        ' Refresh and DoEvents make the emptied form paint before any dialog that follows.
        Me.Refresh()
        System.Windows.Forms.Application.DoEvents()
    End Sub


    Private Sub toolExit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'user clicked the exit toolbar button
        'close the whole app
        System.Windows.Forms.Application.Exit()
    End Sub


    Private Sub toolSave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSave1.Click
        'user clicked the save toolbar button

        '10/4/03 If any pic box has focus on the toolbar, set focus on a dummy button (invisible) and then we can
        'go ahead and save.
        Button2.Focus()
        If Button2.Focused Then

        End If

        Save_Or_SaveAs = "Save"
        ' The name is taken from the text box, so the saved project carries the name that is
        ' shown.
        SpanInputCheck.ProjectName = txtProjectName.Text
        SaveProject()
    End Sub


    Private Sub toolSaveAs1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSaveAs1.Click
        'user clicked the save toolbar button

        '10/4/03 If any pic box has focus on the toolbar, set focus on a dummy button (invisible) and then we can
        'go ahead and save.
        Button2.Focus()
        If Button2.Focused Then

        End If

        Save_Or_SaveAs = "SaveAs"
        SpanInputCheck.ProjectName = txtProjectName.Text
        SaveProject()
    End Sub


    Private Sub toolInputDataReport1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        InitializePrintOptions = False
        Dim p As New PrintOptions

        '10/4/03 If any pic box has focus on the toolbar, set focus on a dummy button (invisible) and then we can
        'go ahead and print.
        Button2.Focus()
        If Button2.Focused Then

        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        ' Page numbering starts from 0 for each report.
        CurrentForm = CurrentFormEnum.AllSpanInputData
        PrintPageNo = 0
        p.ShowDialog()
        p.Dispose()

        If PrintOptionOK = True Then
            lblSave.Text = "Please wait while report is generated ....."
            lblSave.Visible = True

            ' Duplex is only copied when it is not Default. Otherwise Printer keeps its current
            ' duplex setting.
            If PrinterOptions.Duplex <> System.Drawing.Printing.Duplex.Default Then
                Printer.Duplex = PrinterOptions.Duplex
            End If
            Printer.PrintAction = PrinterOptions.PrintAction

            Cursor = System.Windows.Forms.Cursors.WaitCursor
            Me.Refresh()
            System.Windows.Forms.Application.DoEvents()
            If PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview Then
                ' t1 runs PreviewMaximize while the preview document is built, and it is aborted
                ' once EndDoc has returned.
                Dim t1 As System.Threading.Thread = New System.Threading.Thread(AddressOf PreviewMaximize)
                t1.Start()
                Printer.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview

                'Brackets have been added  Formwork and Composite Input.  Must determine which options are
                'available
                PrintInputFmwk = True
                PrintInputComp = True
                PrintingInputData()
                PrintingFooterPageNo()
                Printer.EndDoc()
                t1.Abort()
            ElseIf PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter Then

                'Brackets have been added  Formwork and Composite Input.  Must determine which options are
                'available
                PrintInputFmwk = True
                PrintInputComp = True
                PrintingInputData()
                PrintingFooterPageNo()
                Printer.EndDoc()
            End If
            lblSave.Visible = False
            ' The same label is used for the save message, so its text is put back after printing.
            lblSave.Text = "Please wait while project is saved ....."
            Cursor = System.Windows.Forms.Cursors.Arrow
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub


    Private Sub toolPrintForm1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ToolBarText As String
        Dim VisibleToolBarButton As Boolean

        VisibleToolBarButton = False

        '10/4/03 If any pic box has focus on the toolbar, set focus on a dummy button (invisible) and then we can
        'go ahead and print.
        Button2.Focus()
        If Button2.Focused Then

        End If

        'Redraw the drawing if there is span info.
        If NoofSpans > 0 Then
            ' The drawing is rebuilt first so the printout shows the current span values.
            DrawInput()
        End If

        'It is Visibile because a NoNumericError
        If Button1.Visible Then
            VisibleToolBarButton = True
            Button1.Visible = False
        End If

        ' This records which input buttons were visible: "1" for formwork, ",2" for composite,
        ' ",3" for draw. All three give "1,2,3", and only composite gives ",2". The later InStr
        ' checks restore exactly the buttons that were hidden.
        ToolBarText = vbNullString
        If FmwkInput.Visible Then
            ToolBarText = ToolBarText & "1"
        End If
        If CompositeInput.Visible Then
            ToolBarText = ToolBarText & ",2"
        End If
        If cmdDrawInput.Visible Then
            ToolBarText = ToolBarText & ",3"
        End If

        'Hides the ToolBarText to allow the printing of the drawing.
        If InStr(ToolBarText, "1") > 0 Then
            FmwkInput.Visible = False
        End If
        If InStr(ToolBarText, ",2") > 0 Then
            CompositeInput.Visible = False
        End If
        If InStr(ToolBarText, ",3") > 0 Then
            cmdDrawInput.Visible = False
        End If

        ' The form is printed with the input buttons hidden, so only the drawing and fields
        ' appear. They are shown again afterwards.
        Call Printing.Print(Me)

        'Note: The drawing is re-drawn with the .Show on the select case
        'which is found in the main part of this form.

        'Puts back the previously visible
        If InStr(ToolBarText, "1") > 0 Then
            FmwkInput.Visible = True
        End If
        If InStr(ToolBarText, ",2") > 0 Then
            CompositeInput.Visible = True
        End If
        If InStr(ToolBarText, ",3") > 0 Then
            cmdDrawInput.Visible = True
        End If

        If VisibleToolBarButton Then
            Button1.Visible = True
        End If
    End Sub


    Public Sub toolFormworkCalcs_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error GoTo ErrorHandler

        Dim i As Integer
        '----------------------------------------------------------------------------
        'Formwork calculations were requested
        '----------------------------------------------------------------------------

        '10/4/03 If any pic box has focus on the toolbar, set focus on a dummy button (invisible) and then we can
        'go ahead and print.
        Button2.Focus()
        If Button2.Focused Then

        End If

        CountAnalysis = 0
        If SpanInputChanged = True Then
            FmwkInputChanged = True
        End If
        SpanInputChanged = False
        FmwkInputChanged = False
        If NoofSpans > 0 Then
            ' The first and last spans having a concrete density is taken as the sign that
            ' formwork input is complete.
            If ConcDens(1) > 0 And ConcDens(NoofSpans) > 0 Then
                ReAnalyse = 0
                ReDesign = 0

                ' With MoveProps False the blocks and effective spans are calculated fresh. With
                ' MoveProps True the existing prop layout is kept: the arrays are cleared and
                ' redimensioned, and reanalysis and redesign are forced.
                If MoveProps = False Then
                    CalcNoofBlocks()
                    CalcFmwkEffSpans()
                Else
                    ReAnalyse = 1
                    ReDesign = 1
                    ErasingArraysFormwork()
                    ReDimensioningArraysFmwk()
                End If

                AnalyseFmwk()
                XCount = 1
                CurrentForm = CurrentFormEnum.FormworkAnalysisResults

                If ProvProp = 0 Then
                    If MessageformForm Is Nothing Then
                        MessageformForm = New MessageForm
                        MessageformForm.Height = 61
                        MessageformForm.Panel1.Height = 61
                        MessageformForm.Location = New Point(SpanInformationForm.Location.X + SpanInformationForm.Width / 2 - MessageformForm.Width / 2, SpanInformationForm.Location.Y + SpanInformationForm.Height / 2 - MessageformForm.Height / 2)
                    End If

                    MessageformForm.Width = AutoSizeMode
                    MessageformForm.lblSubMessage.Text = "Please wait while calculations completed ..."
                    MessageformForm.lblSubMessage.Visible = True
                    MessageformForm.Show()
                    MessageformForm.Refresh()

                    Formwork = 1
                    Composite = 0

                    ' DesignOK(i) is preset to 1 so that DesignFormwork only has to clear it on
                    ' failure. XCount selects the block being designed.
                    For i = 1 To NoofBlocks
                        DesignOK(i) = 1
                        XCount = i
                        DesignFormwork()
                        If DesignOK(i) = 0 Then
                            Thismsg(i) = "Design NOT OK"
                        Else
                            Thismsg(i) = "Design OK"
                        End If
                    Next i

                    XCount = 1
                    DrawOutputFmwk()
                    SpanInformationForm.Visible = False
                    SpanInformationForm.SpanInformationFormClosing()
                Else
                    If MessageformForm Is Nothing Then
                        MessageformForm = New MessageForm
                        MessageformForm.Height = 61
                        MessageformForm.Panel1.Height = 61
                        MessageformForm.Location = New Point(SpanInformationForm.Location.X + SpanInformationForm.Width / 2 - MessageformForm.Width / 2, SpanInformationForm.Location.Y + SpanInformationForm.Height / 2 - MessageformForm.Height / 2)
                    End If

                    MessageformForm.Show()
                    MessageformForm.Refresh()
                    MessageformForm.lblMessage.Visible = True

                    ' This first design uses XCount = 1 from above, before the loop walks through
                    ' all the blocks.
                    DesignFormwork()
                    ReDesign = 1
                    ' Each pass designs every block and adds a prop to each failing one. Any block
                    ' still failing triggers a fresh analysis and another pass. The loop ends only
                    ' when one pass finds every block OK, or when TooManySpans becomes 1, which
                    ' also skips the recheck and leaves ReDesign at 0.
                    While ReDesign = 1
                        ReDesign = 0
                        For XCount = 1 To NoofBlocks
                            DesignOK(XCount) = 1
                            DesignFormwork()
                            If DesignOK(XCount) = 0 Then
                                AddProp()
                                If TooManySpans = 1 Then Exit For
                            End If
                        Next XCount
                        If TooManySpans = 0 Then
                            For XCount = 1 To NoofBlocks
                                If DesignOK(XCount) = 0 Then
                                    AnalyseFmwk()
                                    ReDesign = 1
                                    Exit For
                                End If
                            Next XCount
                        End If
                    End While

                    If TooManySpans = 0 Then
                        XCount = 1
                        Formwork = 1
                        Composite = 0
                        For i = 1 To NoofBlocks
                            If DesignOK(i) = 0 Then
                                Thismsg(i) = "Design NOT OK"
                            Else
                                Thismsg(i) = "Design OK"
                            End If
                        Next i

                        DrawOutputFmwk()

                        SpanInformationForm.Visible = False
                        SpanInformationForm.SpanInformationFormClosing()
                    ElseIf TooManySpans = 1 Then
                        SpanInformationForm.Visible = True
                    End If

                End If

                ' The message form is closed and released on every path, so the next run builds a
                ' new one and centres it again.
                MessageformForm.Close()
                MessageformForm = Nothing

                Call Me.Refresh()
            Else
                msg = MsgBox("Formwork information not complete. Go to Formwork Input", , "Obsatra JalroLia® Slab Designer™")
            End If
        Else
            msg = MsgBox("Span information not complete. Enter details into the fields provided", , "Obsatra JalroLia® Slab Designer™")
        End If
        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then    'User Pressed Cancel
            Exit Sub
        Else
            'There is an error in Visual Basic preventing further execution.

            'But allow the user to keep working if they so choose.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            Exit Sub
        End If
    End Sub


    Private Sub toolFormworkInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CF As New Validation.ValidateEventArgs


        '10/4/03 If any pic box has focus on the toolbar, set focus on a dummy button (invisible) and then we can
        'go ahead and print.
        Button2.Focus()
        If Button2.Focused Then

        End If

        CF.FormName = "SpanInformationForm"
        CF.OpenForm = "Formwork"
        ValidateSpanInfo(Me, CF)

        'If the values have changed then recalc any formwork or composite calcs that are open
        If SpanInputChanged = True Then
            FmwkInputChanged = True
            CompInputChanged = True
        End If
    End Sub


    Private Sub toolFormworkMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub toolCompositeCalcs_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error GoTo ErrorHandler

        Dim OK2AnalyseCompSlab As Boolean

        OK2AnalyseCompSlab = True

        '10/4/03 If any pic box has focus on the toolbar, set focus on a dummy button (invisible) and then we can
        'go ahead and print.
        Button2.Focus()
        If Button2.Focused Then

        End If

        If SpanInputChanged = True Then
            CompInputChanged = True
        End If

        SpanInputChanged = False

        If NoofSpans > 0 Then
            If ConcDens(1) > 0 And ConcDens(NoofSpans) > 0 Then
                If ConcStrength(1) > 0 And ConcStrength(NoofSpans) > 0 Then
                    '---------------------------------------------------------------------------------
                    'If a Fire resistance period is not required = 0
                    'If a Fire resistance period is required > 0 and a fire rebar
                    ' strength is input for the last span
                    '---------------------------------------------------------------------------------
                    If FireResPeriod = 0 Or FireResPeriod > 0 And FERStrength(NoofSpans) > 0 Or FireResPeriod > 0 And NoofSpans = 1 Then
                        If CompAnalOutputForm Is Nothing Then
                            'The form has not yet been initialized.
                            InitializeCompAnalOutput = False
                            CompAnalOutputForm = New CompAnalOutput
                            CompAnalOutputForm.LblDesignResult.Visible = False
                        Else
                            'The form was already initialized.
                            CompAnalOutputForm.LblDesignResult.Visible = False
                        End If

                        'Set the fire reinforcement strength to a default value as Engineers have forgotten to input for end rows.
                        If FireResPeriod > 0 And NoofSpans = 1 And FERStrength(NoofSpans) = 0 Then
                            ' The default of 500 is only applied to a single span with a fire
                            ' period and no fire bar strength input.
                            FERStrength(NoofSpans) = 500
                        End If

                        '--------------------------------------------------------------------------------
                        'Check Reinforcement information at first support (NoofSpans>1) and end if
                        'This is required to ensure correct CalcHPMax is obtained.  Similar check is
                        'made if a fire resistance period is required at Reinforcement Input Form
                        '--------------------------------------------------------------------------------
                        If NoofSpans > 1 Then
                            ' Index 2 and index NoofSpans are the first and last internal
                            ' supports. Only these two are checked as a sign that reinforcement
                            ' input is complete.
                            If NegReoStrength(2) > 0 And NegReoStrength(NoofSpans) > 0 And NegReoCentre(2) > 0 And NegReoCentre(NoofSpans) > 0 Then
                                'If the input reinforcement is not of Normal Ductility do not allow a Composite Analysis
                                OKDuctility = 1
                                ' Ductility is only checked when a fire period is set. Without
                                ' one, Low ductility bars still go on to the analysis.
                                If FireResPeriod > 0 Then
                                    For n = 2 To NoofSpans
                                        If NegReoDuctility(n) = "Low" Then OKDuctility = 0
                                    Next n
                                End If

                                If OKDuctility = 1 Then

                                    ShowCompositeinput = 0
                                    'We know all the information is completed so go ahead and calculate the CalcHPMax Value
                                    Call CALCkcs()
                                    ' A first support of zero width takes its negative
                                    ' reinforcement from support 2, so the end support has values
                                    ' for the analysis. This runs after CALCkcs, so that
                                    ' calculation sees the values as entered.
                                    If SupportWidth(1) = 0 Then
                                        NegReoStrength(1) = NegReoStrength(2)
                                        NegReoDuctility(1) = NegReoDuctility(2)
                                        NegReoCentre(1) = NegReoCentre(2)
                                    End If
                                    ' The same copy applies to the last support, NoofSpans+1,
                                    ' which takes its values from support NoofSpans.
                                    If SupportWidth(NoofSpans + 1) = 0 Then
                                        NegReoStrength(NoofSpans + 1) = NegReoStrength(NoofSpans)
                                        NegReoDuctility(NoofSpans + 1) = NegReoDuctility(NoofSpans)
                                        NegReoCentre(NoofSpans + 1) = NegReoCentre(NoofSpans)
                                    End If
                                    BendingDesign = False
                                    PreparePictureTypes()
                                    PrepareImages()
                                    AnalyseSlab()
                                    CompAnalOutputForm.toolAudit.Visible = False
                                Else
                                    msg = MsgBox("Ductility class of negative reinforcement must be Normal. Go to Composite Input and choose Reinforcement Input", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                                    OK2AnalyseCompSlab = False
                                End If
                            Else
                                'Reinforcement information not complete so cancel calculations


                                msg = MsgBox("Reinforcement information not complete. Go to Composite Input and choose Reinforcement Input", , "Obsatra JalroLia® Slab Designer™")
                                OK2AnalyseCompSlab = False

                            End If
                        Else
                            ' Only one span present
                            ShowCompositeinput = 0
                            'We know all the information is completed so go ahead and calculate the CalcHPMax Value
                            Call CALCkcs()
                            BendingDesign = False
                            PreparePictureTypes()
                            PrepareImages()
                            AnalyseSlab()
                            CompAnalOutputForm.toolAudit.Visible = False
                        End If
                    Else
                        'Fire resistance rebar information not complete so cancel calculations


                        msg = MsgBox("Fire reinforcement information not complete. Go to Composite Input and choose Reinforcement Input", , "Obsatra JalroLia® Slab Designer™")
                        OK2AnalyseCompSlab = False

                    End If
                Else
                    'Composite slab information not complete so cancel calculations


                    msg = MsgBox("Composite slab information not complete. Go to Composite Input.", , "Obsatra JalroLia® Slab Designer™")
                    OK2AnalyseCompSlab = False

                End If
            Else
                msg = MsgBox("Concrete density not known. Go to Formwork Input.", , "Obsatra JalroLia® Slab Designer™")
                OK2AnalyseCompSlab = False   'Concrete density not input
            End If
        Else
            'Span information not complete so cancel calculations


            msg = MsgBox("Span information not complete. Enter details into the fields provided .", , "Obsatra JalroLia® Slab Designer™")
            OK2AnalyseCompSlab = False

        End If

        ' The cover panel is hidden whenever the output form exists, even when the analysis was
        ' refused above.
        If Not CompAnalOutputForm Is Nothing Then
            CompAnalOutputForm.panelCover.Visible = False
            CompAnalOutputForm.Refresh()
        End If

        ' The span form is only hidden when the analysis went ahead. On every refusal it stays
        ' open for correction.
        If OK2AnalyseCompSlab Then
            SpanInformationForm.Visible = False
            SpanInformationForm.SpanInformationFormClosing()
        End If

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then    'User Pressed Cancel
            Exit Sub
        Else
            'There is an error in Visual Basic preventing further execution.

            'But allow the user to keep working if they so choose.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            Exit Sub
        End If
    End Sub


    Private Sub toolCompositeInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CF As New Validation.ValidateEventArgs

        '10/4/03 If any pic box has focus on the toolbar, set focus on a dummy button (invisible) and then we can
        'go ahead and print.
        Button2.Focus()
        If Button2.Focused Then

        End If

        'If the values change then recalc any formwork or Composite slab calcs that are open
        If SpanInputChanged = True Then
            FmwkInputChanged = True
            CompInputChanged = True
        End If

        CF.FormName = "SpanInformationForm"
        CF.OpenForm = "Composite"
        ValidateSpanInfo(Me, CF)

    End Sub


    Private Sub toolDrawInput_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler

        '10/4/03 If any pic box has focus on the toolbar, set focus on a dummy button (invisible) and then we can
        'go ahead and print.
        Button2.Focus()
        If Button2.Focused Then

        End If

        CheckSpanInput()

        'Selection on Reinforcement Input was not completed (User pressed Cancel button on Message Box) so Cancel
        If CheckedSpanInfo = 0 Then

            DrawInput()

        End If

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then    'User Pressed Cancel
            Exit Sub
        Else
            'There is an error in Visual Basic preventing further execution.

            'But allow the user to keep working if they so choose.
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            Exit Sub
        End If
    End Sub


    Private Sub PrinterOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SenderForm As New PrintOptions
        ' Show the Printing Options dialog.
        SenderForm.ShowDialog()
        SenderForm.Dispose()
    End Sub


    Private Sub Accept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Accept behaves exactly like starting a new project.
        toolNew1_Click(sender, e)

    End Sub

    Public Sub SpanInformationFormClosing()
        'Clear Form Span info (values) to allow it to be reused on next Open
        For n = NoofSpans + 1 To 10
            txtSpanLength(n).Text = vbNullString
            SpanLength(n) = 0
            txtSlabDepth(n).Text = vbNullString
            SlabDepth(n) = 0
            If n > NoofSpans + 1 Then txtSupportWidth(n).Text = vbNullString
            If n > NoofSpans + 1 Then SupportWidth(n) = 0
            lblIsCantilever(n).Text = vbNullString
            txtRHSDeckEnd(n).Text = vbNullString
            RHSDeckEnd(n) = 0
            txtLHSDeckOverhang(n).Text = vbNullString
            LHSDeckOverhang(n) = 0
            txtRHSDeckOverhang(n).Text = vbNullString
            RHSDeckOverhang(n) = 0
        Next

        ' HPPlusExtra is reset on every call, so a value from an earlier project cannot carry
        ' over. It can only be set again for a Steel frame.
        HPPlusExtra = 0         'Set back to default Off
        If FrameType = "Steel" Then
            ' IntEndSup covers supports 1 to 11 and is rebuilt in full each time.
            For n = 1 To 11
                IntEndSup(n) = 0    'Reinitialise route flag is only held for each form load
            Next n
            If NoofSpans > 1 Then
                For n = 2 To NoofSpans
                    'Check is required below      6/11/02
                    If RHSDeckEnd(n - 1) = 1 Then
                        ' A support counts as an internal end support when the deck of the span to
                        ' its left ends here, the two overhangs meeting at it sum to no less than
                        ' -20, and both neighbouring supports have a width. For example, overhangs
                        ' of -10 and -5 give 15, which is at most 20, so the support is flagged;
                        ' -15 and -10 give 25, so it is not.
                        If -(LHSDeckOverhang(n) + RHSDeckOverhang(n - 1)) <= 20 And SupportWidth(n - 1) > 0 And SupportWidth(n + 1) > 0 Then
                            IntEndSup(n) = 1    'Reset for Internal Endsupports in this route
                        Else
                            IntEndSup(n) = 0
                        End If
                    End If
                Next n
                For n = 2 To NoofSpans
                    ' A single internal end support anywhere is enough to set HPPlusExtra.
                    If IntEndSup(n) = 1 Then HPPlusExtra = 1  'Set flag if Internal End of a span exists
                Next n
            End If
        End If

    End Sub

End Class
