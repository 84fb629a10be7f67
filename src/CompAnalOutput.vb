' Shows composite slab analysis, composite slab design or formwork analysis results, and picks
' which toolbar buttons are visible from the shared CurrentForm value. Load sets an 831 x 692
' baseline size, the logo, the status text and the window state, then sets CompAnalOutputStarted.
' Resize scales controls and line shapes by the ratio of the new size to the stored size, stores
' the new size and, once the form has started, redraws the images for the current mode. The tool
' handlers change CurrentForm and other shared flags, run the calculation routines and call
' ConfigureToolbar to bring the buttons back in line. Printing hides the navigation buttons,
' prints, then shows again only those that were visible; errors show their message and save the
' project unless the error text is "Cancel was selected.".
Partial Public Class CompAnalOutput
    Inherits System.Windows.Forms.Form

    ''Keeps track that form has been started, so that the re-size event does not
    ''execute on opening the form

    Public Sub CompAnalOutput_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        ' On any run-time error control jumps to ErrorHandler and skips the end of the method, so
        ' CompAnalOutputStarted stays False and Resize keeps skipping the image redraw.
        On Error GoTo ErrorHandler

        ''Configure Form Size
        CompAnalOutputStarted = False
        ' The minimum size equals the formHeight and formWidth stored below, so the first Resize
        ' measures from 831 x 692; for example, a width of 1662 gives ScaleW = 2.
        Me.MinimumSize = New System.Drawing.Size(831, 692)
        toolItemClosed = False
        ' formHeight and formWidth hold the size the controls were last scaled to. Resize divides
        ' the new size by them and then overwrites them, so each scaling is relative to the
        ' previous size, not to the designer size.
        formHeight = 692
        formWidth = 831

        ''Configure the toolbar
        ConfigureToolbar()

        ' The logo, status label, project name, zoom and saved size are set only when AuditPrint
        ' is False; the mode setup further down runs in both cases.
        If AuditPrint = False Then

            ''Set the Logo
            Dim strFileName As String = ""

            ' "AS" selects logoas.bmp and any other DesignStandard value selects logobs.bmp; both
            ' are read from the application's folder.
            If DesignStandard = "AS" Then
                strFileName = IO.Path.Combine(My.Application.Info.DirectoryPath, "logoas.bmp")
            Else
                strFileName = IO.Path.Combine(My.Application.Info.DirectoryPath, "logobs.bmp")
            End If
            Dim imgLogoFile As Drawing.Image = Drawing.Bitmap.FromFile(strFileName)
            Dim imgOldLogo As Drawing.Image = PictLogo.Image
            ' A copy of the bitmap goes into PictLogo so the loaded image can be disposed at once,
            ' which releases the file that Bitmap.FromFile keeps locked. The old logo is disposed
            ' only after it has been replaced.
            PictLogo.Image = New Drawing.Bitmap(imgLogoFile)
            imgLogoFile.Dispose()
            If imgOldLogo IsNot Nothing Then imgOldLogo.Dispose()

            ''Set the StatusLabel
            strFileName = "Licensed to " & UserName & " of " & tCompanyName
            StatusLabelAnalOut.Text = strFileName


            ''Show that the form has started
            FormStartAnalOutput = FormStartAnalOutput + 1

            ''Set the Proj Name
            lblProjectName.Text = ProjectName

            ''Set FntSize to control zooming
            FntSize = 0

            ' A saved maximised state takes priority over saved dimensions; a stored height or
            ' width of 0 or less leaves that dimension at its current size.
            If AnalMaximised = True Then
                Me.WindowState = FormWindowState.Maximized
            Else
                If AnalFormHeight > 0 Then
                    Me.Height = AnalFormHeight
                End If
                If AnalFormWidth > 0 Then
                    Me.Width = AnalFormWidth
                End If
            End If

            If (CurrentForm = CurrentFormEnum.CompositeAnalysisResults Or CurrentForm = CurrentFormEnum.CompositeSlabDesign) Then
            End If

        End If

        ' FormworkAnalysisResults changes nothing here, so its buttons keep the state
        ' ConfigureToolbar left. The two composite modes set the button visibility and the tag
        ' text of CompAnalOutputForm.
        Select Case CurrentForm
            Case CurrentFormEnum.FormworkAnalysisResults

            Case CurrentFormEnum.CompositeAnalysisResults
                lblCurrentSpan.Visible = False
                labelFormworkMode.Visible = False
                CompAnalOutputForm.Tag = "Composite Analysis Results"
                ChangePropPos.Visible = False
                CompDesignButton.Visible = True
                BacktoComp.Visible = True
                TabResults.Visible = False
                BacktoAnalysis.Visible = False
                ZoomAll.Visible = False
                ZoomOne.Visible = False

            Case CurrentFormEnum.CompositeSlabDesign
                lblCurrentSpan.Visible = False
                labelFormworkMode.Visible = False
                CompAnalOutputForm.Tag = "Composite Slab Design Results"
                ChangePropPos.Visible = False
                BacktoComp.Visible = True
                CompDesignButton.Visible = False
                TabResults.Visible = True
                BacktoAnalysis.Visible = True
                ' ZoomOne is shown only when NoofSpans is 2 or more; with 0 or 1 spans it stays
                ' hidden.
                If NoofSpans > 1 Then
                    ZoomOne.Visible = True
                Else
                    ZoomOne.Visible = False
                End If
                ZoomAll.Visible = False
        End Select

        ' With XCount 2 and NoofBlocks 3 this reads "Current Block: 2 of (3)".
        lblCurrentSpan.Text = "Current Block: " & XCount & " of " _
        & "(" & NoofBlocks & ")"

        ' Set last, so that Resize events raised by the size changes above skip the redraw, which
        ' would otherwise run the analysis before loading has finished.
        CompAnalOutputStarted = True
        Exit Sub

ErrorHandler:
        ' The error is recognised by its message text. A cancel exits quietly; any other error is
        ' shown, then the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Fabrikam Supply for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' Only the two composite modes are set here; in formwork mode every button keeps its current
    ''' visibility. Both composite branches show BacktoSpans and hide ChangePropPos.
    ''' </summary>
    Public Sub ConfigureToolbar()

        Select Case CurrentForm
            Case CurrentFormEnum.FormworkAnalysisResults

            Case CurrentFormEnum.CompositeSlabDesign
                BacktoSpans.Visible = True
                BacktoAnalysis.Visible = True
                CompDesignButton.Visible = False
                TabResults.Visible = True
                ChangePropPos.Visible = False
                If NoofSpans > 1 Then
                    ZoomOne.Visible = True
                Else
                    ZoomOne.Visible = False
                End If
            Case CurrentFormEnum.CompositeAnalysisResults

                BacktoSpans.Visible = True
                BacktoAnalysis.Visible = False
                CompDesignButton.Visible = True
                TabResults.Visible = False
                ChangePropPos.Visible = False
                ZoomOne.Visible = False
        End Select
    End Sub

    Private Sub CompAnalOutput_Resize(eventSender As System.Object, eventArgs As System.EventArgs) Handles Me.Resize

        ' The handler does nothing until InitializeCompAnalOutput is set, nor before Load has
        ' stored the form size. toolSpanInput_Click clears it when the window is closed for span input.
        If InitializeCompAnalOutput = False Or formHeight = 0 Then
            Exit Sub
        End If

        ' These are ratios of the new size to the last scaled size. For example, growing from 831
        ' to 1247 wide gives a ScaleW of about 1.5 and shrinking back gives about 0.67, so
        ' repeated resizes compound on the current positions.
        Dim ScaleH As Double = (Me.Height / formHeight)
        Dim ScaleW As Double = (Me.Width / formWidth)


        ' Controls are scaled before the ReturnFromMinimize check, so they are scaled even when
        ' the line shapes and the stored size are not.
        ScaleControls(Me, ScaleW, ScaleH)

        ' When returning from minimise, this exits before the lines are scaled and before
        ' formHeight and formWidth are updated, so the next resize is measured against the size
        ' stored earlier.
        If ReturnFromMinimize = True Then
            Exit Sub
        End If

        ' The endpoint coordinates of the line shapes are scaled by ScaleLines using the same two
        ' ratios.
        ScaleLines(Me, ScaleW, ScaleH)

        ''reset the value for the form size
        formHeight = Me.Height
        formWidth = Me.Width

        ' The redraw waits until Load has finished. Each mode then rebuilds its images at the new
        ' size, and the design mode does so by running the whole design handler again.
        If CompAnalOutputStarted = True Then
            If CurrentForm = CurrentFormEnum.CompositeAnalysisResults Then
                PrepareImages()
                CompositeCalculations.AnalyseSlab()
            End If

            If CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                PrepareImages()
                ' Calling the click handler reruns the full design for the current DesignStandard
                ' and re-syncs the toolbar, not only the drawing.
                toolCompositeSlab_Click(New System.Object, New System.EventArgs)
            End If

            If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                FormworkCalculations.DrawOutputFmwk()
            End If

        End If

    End Sub
    ''Scale the shapes that form the images
    Public Sub ScaleLines(ByVal sender As Object, ByVal ScaleWidth As Double, ByVal ScaleHeight As Double)

        ' Each endpoint is multiplied in place, X values by the width ratio and Y values by the
        ' height ratio; for example, an X1 of 100 with a ScaleWidth of 1.5 becomes 150. The shapes
        ' are always those of Me, whatever sender is passed.
        With Me
            ''LineDefShape
            .LineDefShape.X1 = (.LineDefShape.X1) * ScaleWidth
            .LineDefShape.X2 = (.LineDefShape.X2) * ScaleWidth
            .LineDefShape.Y1 = (.LineDefShape.Y1) * ScaleHeight
            .LineDefShape.Y2 = (.LineDefShape.Y2) * ScaleHeight

            ''LineReaction
            .LineReaction.X1 = (.LineReaction.X1) * ScaleWidth
            .LineReaction.X2 = (.LineReaction.X2) * ScaleWidth
            .LineReaction.Y1 = (.LineReaction.Y1) * ScaleHeight
            .LineReaction.Y2 = (.LineReaction.Y2) * ScaleHeight

            ''LinePermSup1
            .LinePermSup1.X1 = (.LinePermSup1.X1) * ScaleWidth
            .LinePermSup1.X2 = (.LinePermSup1.X2) * ScaleWidth
            .LinePermSup1.Y1 = (.LinePermSup1.Y1) * ScaleHeight
            .LinePermSup1.Y2 = (.LinePermSup1.Y2) * ScaleHeight

            ''LinePermSup2

            .LinePermSup2.X1 = (.LinePermSup2.X1) * ScaleWidth
            .LinePermSup2.X2 = (.LinePermSup2.X2) * ScaleWidth
            .LinePermSup2.Y1 = (.LinePermSup2.Y1) * ScaleHeight
            .LinePermSup2.Y2 = (.LinePermSup2.Y2) * ScaleHeight

            ''LinePermSup3

            .LinePermSup3.X1 = (.LinePermSup3.X1) * ScaleWidth
            .LinePermSup3.X2 = (.LinePermSup3.X2) * ScaleWidth
            .LinePermSup3.Y1 = (.LinePermSup3.Y1) * ScaleHeight
            .LinePermSup3.Y2 = (.LinePermSup3.Y2) * ScaleHeight

            ''LinePermSup4

            .LinePermSup4.X1 = (.LinePermSup4.X1) * ScaleWidth
            .LinePermSup4.X2 = (.LinePermSup4.X2) * ScaleWidth
            .LinePermSup4.Y1 = (.LinePermSup4.Y1) * ScaleHeight
            .LinePermSup4.Y2 = (.LinePermSup4.Y2) * ScaleHeight

            ''LineProp1

            .LineProp1.X1 = (.LineProp1.X1) * ScaleWidth
            .LineProp1.X2 = (.LineProp1.X2) * ScaleWidth
            .LineProp1.Y1 = (.LineProp1.Y1) * ScaleHeight
            .LineProp1.Y2 = (.LineProp1.Y2) * ScaleHeight


            ''LineProp2

            .LineProp2.X1 = (.LineProp2.X1) * ScaleWidth
            .LineProp2.X2 = (.LineProp2.X2) * ScaleWidth
            .LineProp2.Y1 = (.LineProp2.Y1) * ScaleHeight
            .LineProp2.Y2 = (.LineProp2.Y2) * ScaleHeight

            ''lineUDL

            .lineUDL.X1 = (.lineUDL.X1) * ScaleWidth
            .lineUDL.X2 = (.lineUDL.X2) * ScaleWidth
            .lineUDL.Y1 = (.lineUDL.Y1) * ScaleHeight
            .lineUDL.Y2 = (.lineUDL.Y2) * ScaleHeight

            ''lineNegMom

            .lineNegMom.X1 = (.lineNegMom.X1) * ScaleWidth
            .lineNegMom.X2 = (.lineNegMom.X2) * ScaleWidth
            .lineNegMom.Y1 = (.lineNegMom.Y1) * ScaleHeight
            .lineNegMom.Y2 = (.lineNegMom.Y2) * ScaleHeight

            ''LinePosMom

            .LinePosMom.X1 = (.LinePosMom.X1) * ScaleWidth
            .LinePosMom.X2 = (.LinePosMom.X2) * ScaleWidth
            .LinePosMom.Y1 = (.LinePosMom.Y1) * ScaleHeight
            .LinePosMom.Y2 = (.LinePosMom.Y2) * ScaleHeight

            ''Line3kPa

            .Line3kPa.X1 = (.Line3kPa.X1) * ScaleWidth
            .Line3kPa.X2 = (.Line3kPa.X2) * ScaleWidth
            .Line3kPa.Y1 = (.Line3kPa.Y1) * ScaleHeight
            .Line3kPa.Y2 = (.Line3kPa.Y2) * ScaleHeight

            ''LineBending

            .LineBending.X1 = (.LineBending.X1) * ScaleWidth
            .LineBending.X2 = (.LineBending.X2) * ScaleWidth
            .LineBending.Y1 = (.LineBending.Y1) * ScaleHeight
            .LineBending.Y2 = (.LineBending.Y2) * ScaleHeight
        End With

    End Sub

    ''' <summary>
    ''' Closing this window also closes and clears any open formwork or composite design form. Span
    ''' input is shown again only when no design form and no formwork input form remains.
    ''' </summary>
    Private Sub CompAnalOutput_FormClosed(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ''Need to close the formwork or composite design form
        If FormworkDesignForm IsNot Nothing Then
            FormworkDesignForm.Close()
            FormworkDesignForm = Nothing
        End If
        If CompDesignForm IsNot Nothing Then
            CompDesignForm.Close()
            CompDesignForm = Nothing
        End If

        ' After the two blocks above, both design forms are Nothing, so this test depends only on
        ' FormworkInputForm.
        If CompDesignForm Is Nothing And FormworkDesignForm Is Nothing And FormworkInputForm Is Nothing Then
            SpanInformationForm.Show()
        End If
    End Sub

    Private Sub toolAnalysis_Click(sender As Object, e As System.EventArgs)
        ''Render the Composite Slab Analysis page the current form  
        On Error GoTo ErrorHandler

        ' CurrentForm must change before ConfigureToolbar at the end, so that the analysis branch
        ' is the one applied.
        toolItemClosed = True

        CurrentForm = CurrentFormEnum.CompositeAnalysisResults

        Composite = 1
        ' ZoomSpan is cleared and x1 reset to 1 before PrepareImages and AnalyseSlab draw the
        ' analysis. The audit and summary menus are then hidden, and both zoom buttons disabled.
        ZoomSpan = ""
        x1 = 1
        PrepareImages()
        CompositeCalculations.AnalyseSlab()
        CompAnalOutputForm.toolAudit.Visible = False
        CompAnalOutputForm.ToolSummaryMenu.Visible = False
        ZoomAll.Enabled = False
        ZoomOne.Enabled = False

        ConfigureToolbar()
        Exit Sub

ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Fabrikam Supply for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub toolCompositeSlab_Click(sender As Object, e As System.EventArgs)
        On Error GoTo ErrorHandler

        ' PrepareImages runs before CurrentForm changes. The design routine is then chosen by
        ' DesignStandard: "AS" runs SlabDesignAS and any other value runs SlabDesignBS.
        PrepareImages()

        toolItemClosed = False
        CurrentForm = CurrentFormEnum.CompositeSlabDesign
        CompDesignButton.Visible = False
        TabResults.Visible = True
        BacktoAnalysis.Visible = True

        ''Design the Composite slab (all spans, all blocks)
        If DesignStandard = "AS" Then
            CompositeCalculations.SlabDesignAS()
        Else
            CompositeCalculations.SlabDesignBS()
        End If

        ' The audit and summary menus and the toolbar sync apply only when CompAnalOutputForm is
        ' set; otherwise the design still runs and the buttons stay as set above.
        If CompAnalOutputForm IsNot Nothing Then
            CompAnalOutputForm.toolAudit.Visible = True
            CompAnalOutputForm.ToolSummaryMenu.Visible = True
            ConfigureToolbar()
        End If

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Fabrikam Supply for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub toolTabulated_Click(sender As Object, e As System.EventArgs)
        On Error GoTo ErrorHandler
        toolItemClosed = True

        ' ZoomSpan is cleared before TabulatedOutput, as in the analysis handler.
        ZoomSpan = ""

        CompositeCalculations.TabulatedOutput()
        ConfigureToolbar()

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Fabrikam Supply for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub toolChangePropPos_Click(sender As Object, e As System.EventArgs)
        Dim i, k As Short
        On Error GoTo ErrorHandler

        ' PropPosChange is set to 1, then each block's span values are copied into PrevBlockSpan
        ' so the earlier layout is kept while prop positions are edited. A block whose
        ' SpansInBlock is 0 copies nothing.
        PropPosChange = 1

        For k = 1 To NoofBlocks
            For i = 1 To SpansInBlock(k)
                PrevBlockSpan(k, i) = BlockSpan(k, i)
            Next
        Next

        ' The dialog form is created once and reused; later clicks only refresh it. ShowDialog
        ' blocks until the dialog closes.
        If ChangePropPosForm Is Nothing Then
            Dim PropPosForm As New ChangePropPos

            ChangePropPosForm = PropPosForm
        Else
            ChangePropPosForm.Refresh()
        End If

        ChangePropPosForm.ShowDialog()

        Exit Sub

ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Fabrikam Supply for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub toolFormworkLoad_Click(sender As Object, e As System.EventArgs)
        Dim j As Object = 0

        On Error GoTo ErrorHandler

        toolItemClosed = True

        ' Any open prop-position dialog is closed first. The mode flags then switch to formwork
        ' (Composite 0, Formwork 1) and DesignOK for the current block is reset to 0 before
        ' DesignFormwork runs.
        If ChangePropPosForm IsNot Nothing Then
            ChangePropPosForm.Close()
            ChangePropPosForm = Nothing
        End If

        Composite = 0
        Formwork = 1
        DesignOK(XCount) = 0

        ''Design the formwork and then zoom on current span and all spans

        FormworkCalculations.DesignFormwork()

        FormworkDesignForm.Text = "Formwork Design Results for Block of Spans " & XCount
        FormworkDesignForm.lblProjectName.Text = ProjectName
        ' The block label is set only when there is more than one block; for example, XCount 1
        ' with two blocks gives "Current Block: 1 of (2)".
        If NoofBlocks > 1 Then
            FormworkDesignForm.lblCurrentBlock.Text = "Current Block: " & XCount & " of " & "(" & NoofBlocks & ")"
        End If
        toolItemClosed = False
        ' ProcessPrevAndNext runs before Show, so the form is set up before it appears.
        FormworkDesignForm.ProcessPrevAndNext()
        FormworkDesignForm.Show()

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Fabrikam Supply for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' A click on any ToolStrip1 item re-applies the button visibility for the current
        ' CurrentForm.
        ConfigureToolbar()
    End Sub

    Private Sub toolSpanInput_Click(sender As Object, e As System.EventArgs)

        On Error GoTo ErrorHandler
        ' toolItemClosed is set False and then tested, so span input is always made visible before
        ' this form closes.
        toolItemClosed = False

        If toolItemClosed = False Then
            SpanInformationForm.Visible = True
        End If

        ' Close raises FormClosed above, which closes any open design forms.
        ' InitializeCompAnalOutput is cleared only after that.
        CompAnalOutputForm.Close()
        InitializeCompAnalOutput = False

        If (NoofSpans = 1 And ConcStrength(1) > 0 And ConcDens(1) > 0) Or (NoofSpans > 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And NegReoCentre(2) > 0 And ConcStrength(NoofSpans) > 0 And ConcDens(NoofSpans) > 0 And NegReoCentre(NoofSpans) > 0) Then

        End If

        SpanInformationForm.Refresh()
        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Fabrikam Supply for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub toolCurrentForm_Click(sender As Object, e As System.EventArgs) Handles toolCurrentForm.Click
        Dim tstring As String
        On Error GoTo ErrorHandler
        Me.labelFormworkMode.Visible = False

        ' Each visible button adds its code to tstring: "1" for BacktoSpans, then ",2", ",3",
        ' ",5", ",7", ",10", ",11" and ",12". The same string drives both hiding and restoring, so
        ' only the buttons that were visible before printing come back.
        If BacktoSpans.Visible = True Then
            tstring += "1"
        End If
        If BacktoAnalysis.Visible = True Then
            tstring += ",2"
        End If
        If BacktoComp.Visible = True Then
            tstring += ",3"
        End If
        If CompDesignButton.Visible = True Then
            tstring += ",5"
        End If
        If TabResults.Visible = True Then
            tstring += ",7"
        End If
        If ZoomOne.Visible = True Then
            tstring += ",10"
        End If
        If ZoomAll.Visible = True Then
            tstring += ",11"
        End If
        If ChangePropPos.Visible = True Then
            tstring += ",12"
        End If

        ''Turn Buttons Off
        If InStr(tstring, "1") = 1 Then
            BacktoSpans.Visible = False
        End If
        If InStr(tstring, ",2") > 0 Then
            BacktoAnalysis.Visible = False
        End If
        If InStr(tstring, ",3") > 0 Then
            BacktoComp.Visible = False
        End If
        If InStr(tstring, ",4") > 0 Then
        End If
        If InStr(tstring, ",5") > 0 Then
            CompDesignButton.Visible = False
        End If
        If InStr(tstring, ",6") > 0 Then
        End If
        If InStr(tstring, ",7") > 0 Then
            TabResults.Visible = False
        End If
        If InStr(tstring, ",8") > 0 Then
        End If
        If InStr(tstring, ",9") > 0 Then
        End If
        If InStr(tstring, ",10") > 0 Then
            ZoomOne.Visible = False
        End If
        If InStr(tstring, ",11") > 0 Then
            ZoomAll.Visible = False
        End If
        If InStr(tstring, ",12") > 0 Then
            ChangePropPos.Visible = False
        End If


        ' Tag is set to the title of the current mode before Printing.Print receives the form.
        If CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
            Tag = "Composite Slab Design Results"
        Else
            If CurrentForm = CurrentFormEnum.CompositeAnalysisResults Then
                Me.Tag = "Composite Slab Analysis Results"
            Else
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                    Me.Tag = "Formwork Analysis Results"
                End If
            End If
        End If

        ' Any error during printing resumes at RestoreButtons, so the hidden buttons come back
        ' whether printing succeeded, was cancelled or failed.
        Printing.Print(Me)

RestoreButtons:
        ' labelFormworkMode returns only in formwork mode, while panelCover is hidden in every
        ' case.
        If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
            labelFormworkMode.Visible = True
        Else
            labelFormworkMode.Visible = False
        End If

        Me.panelCover.Visible = False

        ''Turn Buttons On
        If InStr(tstring, "1") = 1 Then
            BacktoSpans.Visible = True
        End If
        If InStr(tstring, ",2") > 0 Then
            BacktoAnalysis.Visible = True
        End If
        If InStr(tstring, ",3") > 0 Then
            BacktoComp.Visible = True
        End If
        If InStr(tstring, ",4") > 0 Then
        End If
        If InStr(tstring, ",5") > 0 Then
            CompDesignButton.Visible = True
        End If
        If InStr(tstring, ",6") > 0 Then
        End If
        If InStr(tstring, ",7") > 0 Then
            TabResults.Visible = True
        End If
        If InStr(tstring, ",8") > 0 Then
        End If
        If InStr(tstring, ",9") > 0 Then
        End If
        If InStr(tstring, ",10") > 0 Then
            ZoomOne.Visible = True
        End If
        If InStr(tstring, ",11") > 0 Then
            ZoomAll.Visible = True
        End If
        If InStr(tstring, ",12") > 0 Then
            ChangePropPos.Visible = True
        End If

        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            ' Unlike the other handlers, this one resumes instead of exiting, which clears the
            ' error and still restores the buttons.
            Resume RestoreButtons
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Fabrikam Supply for advice. The project data will now be saved.")
            SaveProject()
            Resume RestoreButtons
        End If
    End Sub


End Class
