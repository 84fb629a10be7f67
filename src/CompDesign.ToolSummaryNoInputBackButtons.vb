' Produces the composite slab design summary as a print preview, a printed document or a set of
' numbered bitmap page files, and handles this form's buttons for returning to earlier input and
' output screens. The summary click handler resets shared module-level counters and flags, takes
' settings from the PrintOptions dialog, and shows a widened progress MessageForm. It then calls
' PrintingInputData, CompositeCalculations.PrintCompResultsSummary and PrintingFooterPageNo in
' that order, either through the Printer object or by repeatedly printing a PrintDocument whose
' PrintPage and EndPrint handlers render and save pages. The navigation handlers close the current
' forms, clear their Initialize flags and show the target form.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Math

Partial Public Class CompDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The flags set before the dialog opens are read by the shared printing routines, so they must
    ''' be in place first. Every exit path restores the arrow cursor and clears SummaryPrint,
    ''' including the error handler.
    ''' </summary>
    Private Sub toolsummarynoinput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSummaryNoInput.Click
        On Error GoTo Err_Handler
        Dim SavedDir As String = Nothing
        InitializePrintOptions = False
        Dim FM As New PrintOptions
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' Page counters start at zero and the mode is fixed to summary output: not input-only and
        ' not the audit print.
        FirstTitle = True
        PrintPageNoFile = 0
        ThisPrintPageFile = 0
        SummaryPrint = True
        FmwkSummaryComplete = True
        PrintPageNo = 0
        InputOnly = False
        SummaryPrint = True
        CompAuditPrint = False
        FmwkSummaryComplete = True
        ' The dialog is modal. PrintOptionOK and PrinterOptions are only read after it closes.
        FM.ShowDialog()
        MsgStatus = "SUMMARY OF COMPOSITE SLAB DESIGN RESULTS"
        ' When the options are not accepted, control jumps to L2, which skips the message form
        ' entirely.
        If Not PrintOptionOK Then GoTo L2
        InitializeMessageForm = False
        If Not MessageformForm Is Nothing Then
            MessageformForm = Nothing
        End If
        MessageformForm = New MessageForm
        MessageformForm.Cursor = Cursors.WaitCursor
        MessageformForm.lblSubMessage2.Visible = True
        MessageformForm.BtnCancel.Visible = True
        ' Each part of the message form is widened by 20% so the longer status text fits, for
        ' example a width of 300 becomes 360. The same parts are divided by 1.2 before the form
        ' closes.
        MessageformForm.Width = MessageformForm.Width * 1.2
        MessageformForm.Panel1.Width = MessageformForm.Panel1.Width * 1.2
        MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width * 1.2
        MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width * 1.2
        MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width * 1.2
        Dim RetVal As Object
        MessageformForm.BtnCancel.Width = MessageformForm.BtnCancel.Width * 1.2
        ' This keeps the cancel button's right edge level with the right edge of the widened
        ' sub-message label.
        MessageformForm.BtnCancel.Left = MessageformForm.lblSubMessage.Left + MessageformForm.lblSubMessage.Width - MessageformForm.BtnCancel.Width
        ' The form is then sized to its panel, so the panel's widened width sets the form width.
        MessageformForm.Height = MessageformForm.Panel1.Height
        MessageformForm.Width = MessageformForm.Panel1.Width
        Application.DoEvents()
        RetVal = New Object
        ' The message form is centred over this form. For example, with this form at X=100 and 800
        ' wide and a message form 360 wide, X = 100 + 400 - 180 = 320.
        MessageformForm.Location = New Point((Location.X + (Me.Width / 2) - (MessageformForm.Width / 2)), (Location.Y + (Me.Height / 2) - (MessageformForm.Height / 2)))
        MessageformForm.lblMessage.Text = "Please wait while design summary is prepared ...."
        MessageformForm.lblSubMessage.Visible = True
        MessageformForm.lblSubMessage.Text = "Generating input data ....."
        MessageformForm.lblSubMessage2.Text = "Please wait ....."
        ' The repeated DoEvents and Refresh calls let the message form paint before the long
        ' printing work blocks the UI thread.
        Application.DoEvents()
        MessageformForm.Show()
        Application.DoEvents()
        MessageformForm.Refresh()
        Application.DoEvents()
        MessageformForm.lblMessage.Visible = True
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Application.DoEvents()
        ' Send to preview screen first
        Dim thisThread As System.Threading.Thread
        ' thisstep counts the stages shown as "Step n of MaxSteps". The base of 4 drops to 3 when
        ' the first span has no concrete strength.
        thisstep = 1
        MaxSteps = 4
        If ConcStrength(1) = 0 Then MaxSteps = MaxSteps - 1
        ' The three branches cover preview, printer and file output. Any other PrintAction skips
        ' straight to closing the message form.
        If PrinterOptions.PrintAction = PrintAction.PrintToPreview Then
            ' Any pending Printer document is discarded before new settings apply. Duplex is only
            ' overridden when the user chose something other than Default.
            Printer.KillDoc()
            If PrinterOptions.Duplex = Duplex.Default Then
            Else
                Printer.Duplex = PrinterOptions.Duplex
            End If
            Printer.PrintAction = PrinterOptions.PrintAction
            ' PreviewMaximize runs on its own thread while the document is built on this one. The
            ' thread is aborted once the build finishes or is cancelled.
            thisThread = New Threading.Thread(AddressOf PreviewMaximize)
            thisThread.Start() ' run the above method on another thread
            Printer.PrintAction = PrintAction.PrintToPreview
            ' Only the composite slab design screen produces output here; the formwork branch does
            ' nothing.
            If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then

            ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                Dim ThisRun As Boolean
                ThisRun = True
                ' Seven steps are added, then one is removed inside the loop for each optional
                ' section that is absent. For example, 4 + 7 = 11, and with no fire period and no
                ' point loads this becomes 9.
                MaxSteps = MaxSteps + 8 - 1
                ' ThisRun is cleared at the end, so the loop body runs once. The Do block lets
                ' every cancel check leave with Exit Do, which skips the footer and EndDoc.
                Do
                    Application.DoEvents()
                    ' ThisCancel is checked after each DoEvents, so a cancel raised while events
                    ' are pumped stops the job before the next stage.
                    If ThisCancel = True Then Exit Do
                    If FireResPeriod = 0 Then MaxSteps = MaxSteps - 1
                    If NoofPointloads = 0 Then MaxSteps = MaxSteps - 1
                    If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps = MaxSteps - 1
                    If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps = MaxSteps - 1
                    ' Both input-print flags are cleared before PrintingInputData runs.
                    PrintInputFmwk = False
                    PrintInputComp = False
                    MessageformForm.lblSubMessage.Text = "Generating input data ....."
                    MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                    MessageformForm.Refresh()
                    thisstep = thisstep + 1
                    Application.DoEvents()
                    If ThisCancel = True Then Exit Do
                    Call PrintingInputData()
                    Application.DoEvents()
                    If ThisCancel = True Then Exit Do
                    ' PrintOptionOK is checked again after the input data, and the results summary
                    ' is only generated while it is still set.
                    If PrintOptionOK Then
                        MessageformForm.lblSubMessage.Text = "Generating composite slab design results ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        thisstep = thisstep + 1
                        MessageformForm.Refresh()
                        Application.DoEvents()
                        If ThisCancel = True Then Exit Do
                        Call CompositeCalculations.PrintCompResultsSummary()
                        Application.DoEvents()
                        If ThisCancel = True Then Exit Do
                    End If
                    Call PrintingFooterPageNo()
                    Printer.EndDoc()
                    ThisRun = False
                Loop While ThisRun = True
                ' The cancel flag is reset so the next summary run does not start already
                ' cancelled.
                ThisCancel = False
            End If
            thisThread.Abort()


        ElseIf PrinterOptions.PrintAction = PrintAction.PrintToPrinter Then
            If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then

            ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                Printer.KillDoc()
                If PrinterOptions.Duplex = Duplex.Default Then
                Else
                    Printer.Duplex = PrinterOptions.Duplex
                End If
                Printer.PrintAction = PrinterOptions.PrintAction
                Dim ThisRun As Boolean
                ThisRun = True
                MaxSteps = MaxSteps + 8 - 1
                Do
                    Application.DoEvents()
                    If ThisCancel = True Then Exit Do
                    If FireResPeriod = 0 Then MaxSteps = MaxSteps - 1
                    If NoofPointloads = 0 Then MaxSteps = MaxSteps - 1
                    If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps = MaxSteps - 1
                    If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps = MaxSteps - 1
                    PrintInputFmwk = False
                    PrintInputComp = False
                    MessageformForm.lblSubMessage.Text = "Generating input data ....."
                    MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                    thisstep = thisstep + 1
                    MessageformForm.Refresh()
                    Application.DoEvents()
                    If ThisCancel = True Then Exit Do
                    Call PrintingInputData()
                    Application.DoEvents()
                    If ThisCancel = True Then Exit Do
                    If PrintOptionOK Then
                        MessageformForm.lblSubMessage.Text = "Generating composite slab design results ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        thisstep = thisstep + 1
                        MessageformForm.Refresh()
                        Application.DoEvents()
                        If ThisCancel = True Then Exit Do
                        Call CompositeCalculations.PrintCompResultsSummary()
                        Application.DoEvents()
                        If ThisCancel = True Then Exit Do
                    End If
                    Call PrintingFooterPageNo()
                    Printer.EndDoc()
                    ThisRun = False
                Loop While ThisRun = True
                ThisCancel = False
            End If

        ElseIf PrinterOptions.PrintAction = PrintAction.PrintToFile Then
            ' The cancel button is hidden because this path never checks ThisCancel.
            MessageformForm.BtnCancel.Visible = False
            PrintInputFmwk = False
            PrintInputComp = False
            ' The step total is adjusted once here rather than inside a loop, with the same
            ' deductions for absent sections.
            MaxSteps = MaxSteps + 7
            FirstTitle = True
            If FireResPeriod = 0 Then MaxSteps = MaxSteps - 1
            If NoofPointloads = 0 Then MaxSteps = MaxSteps - 1
            If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps = MaxSteps - 1
            If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps = MaxSteps - 1
            InitializePrintDocument = False
            If Not pdoc Is Nothing Then
                pdoc = Nothing
            End If
            Dim NewFolder As Boolean
            NewFolder = False
            pdoc = New PrintDocument
            PrintPageNoFile = 1
            InputDataComplete = False
            CompSummaryComplete = False
            PrintLineFile = 100

            ThisNewPage = False
            Dim CWD As String
            ' The starting directory is kept in CWD and SavedDir so that both the normal path and
            ' the error handler can restore it.
            CWD = Environment.CurrentDirectory
            SavedDir = CWD
            Dim AddonShowFileDialog As New SaveFileDialog
            AddonShowFileDialog.Filter = "Results Image File | *.bmp"
            AddonShowFileDialog.Title = "Choose the folder and file name"
            ' The dialog's overwrite prompt is disabled because pages are written as several
            ' numbered files. Overwriting is handled below.
            AddonShowFileDialog.OverwritePrompt = False
            ThisFolderName = System.Environment.CurrentDirectory
            ' A default file name of ProjectName followed by "CM" is only suggested when the
            ' current directory exists.
            If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                NewFolder = False
                AddonShowFileDialog.InitialDirectory = System.Environment.CurrentDirectory
                AddonShowFileDialog.FileName = ProjectName & "CM"
            Else
                NewFolder = True
            End If

            UserAction = AddonShowFileDialog.ShowDialog()
            ' Cancelling the file dialog closes the message form and drops the document before
            ' returning.
            If UserAction = DialogResult.Cancel Then
                InitializeMessageForm = False
                If Not MessageformForm Is Nothing Then
                    MessageformForm.Close()
                    MessageformForm = Nothing
                End If
                If Not pdoc Is Nothing Then
                    pdoc = Nothing
                End If
                Me.Cursor = Cursors.Arrow
                Me.Refresh()
                Exit Sub
            ElseIf UserAction = DialogResult.OK Then
                ' The folder is the chosen file's parent, and four characters are trimmed from the
                ' name. For example, a chosen path ending in \Jobs\ProjCM.bmp gives MainFileName
                ' "ProjCM", and pages follow the pattern ProjCMPg1.bmp, ProjCMPg2.bmp and so on.
                ThisFolderName = My.Computer.FileSystem.GetParentPath(AddonShowFileDialog.FileName)
                MainFileName = System.IO.Path.GetFileName(AddonShowFileDialog.FileName)
                MainFileName = Strings.Left(MainFileName, Len(MainFileName) - 4)
            End If
            ' The PreviewPrintController renders pages in memory rather than to a printer, in
            ' landscape.
            pdoc.PrintController = New PreviewPrintController
            ppc = pdoc.PrintController
            pdoc.DefaultPageSettings.Landscape = True
            ' If the folder name is empty, the dialog is shown again, and cancelling it ends the
            ' handler.
            If ThisFolderName = "" Then
                UserAction = AddonShowFileDialog.ShowDialog()
                If UserAction = DialogResult.Cancel Then
                    Exit Sub
                Else
                    ProjectPath = My.Computer.FileSystem.GetParentPath(AddonShowFileDialog.FileName)
                End If
            End If

            If UserAction = DialogResult.Cancel Then
                Exit Sub
            Else
                ProjectPath = ThisFolderName
                If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                Else
                    NewFolder = True
                End If
                ' Existing page files are only looked for when the folder exists and already
                ' contains files.
                If NewFolder = False Then
                    My.Computer.FileSystem.CurrentDirectory = ThisFolderName
                    Dim folder As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
                    folder = My.Computer.FileSystem.GetFiles(ThisFolderName)
                    If folder.Count > 0 Then
                        Dim ThisFileName As String
                        Dim FileNo As Integer
                        ThisFileName = MainFileName & "Pg1" & ".bmp"
                        FileNo = 1
                        Dim NoDeleted As Integer = 0
                        Dim MaxNo As Integer = 0
                        Dim Exists As Boolean = False
                        Dim [Try] As Integer = 1
                        ' The scan counts existing page files numbered 1 to 40 into MaxNo. For
                        ' example, if Pg1, Pg2 and Pg5 exist, MaxNo is 3.
                        Do
                            If FileIO.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & [Try] & ".bmp") Then
                                Exists = True
                                MaxNo = MaxNo + 1
                            End If
                            [Try] = [Try] + 1
                            If [Try] > 40 Then Exit Do
                        Loop
                        If Exists = True Then
                            Dim File As String
                            File = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)
                            If File = vbYes Then
                                Dim ExitNow As Boolean = True
                                ' Numbered files are deleted in order until the count deleted
                                ' reaches MaxNo. With Pg1, Pg2 and Pg5 present, Pg3 and Pg4 are
                                ' passed over, Pg5 is deleted, and the loop stops at Pg6. It ends
                                ' because every counted file lies within 1 to 40.
                                While ExitNow = True
                                    ThisFileName = ThisFolderName & "\" & MainFileName & "Pg" & FileNo & ".bmp"
                                    If FileIO.FileSystem.FileExists(ThisFileName) = True Then
                                        FileIO.FileSystem.DeleteFile(ThisFileName)
                                        FileNo = FileNo + 1
                                        NoDeleted = NoDeleted + 1
                                    Else
                                        FileNo = FileNo + 1
                                        If NoDeleted >= MaxNo Then ExitNow = False
                                    End If
                                End While
                                ProjectPath = ThisFolderName
                            ElseIf File = vbNo Then
                                ' Declining the overwrite creates a subfolder named "New Folder"
                                ' under the chosen folder and redirects ProjectPath there.
                                MsgBox("Files will be saved in a new folder")
                                My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\" & "New Folder")
                                ProjectPath = ThisFolderName & "\" & "New Folder"
                            End If
                        End If
                    End If
                End If
            End If

            PrintPageNoFile = 0
            If CompSummaryComplete = True Then
                PrintPageNoFile = 0
                Environment.CurrentDirectory = CWD
                If Not ppc Is Nothing Then
                    ppc = Nothing
                End If
                If Not pdoc Is Nothing Then
                    pdoc = Nothing
                    pdoc.Dispose()
                End If
                GC.Collect()
                PrintPageNoFile = 0
                FirstTitle = False
            Else
                ' Each pass builds a fresh landscape PrintDocument with a preview controller,
                ' attaches pdoc_PrintPage and SaveImage, prints, and then detaches both handlers.
                ' The loop ends only when CompSummaryComplete becomes True, a flag this method
                ' does not set inside the loop.
                Do Until CompSummaryComplete = True
                    If Not ppc Is Nothing Then
                        ppc = Nothing
                    End If

                    If Not pdoc Is Nothing Then
                        pdoc.Dispose()
                    End If
                    pdoc.Dispose()
                    GC.Collect()
                    pdoc = New Drawing.Printing.PrintDocument
                    pdoc.Dispose()
                    pdoc.PrintController = New PreviewPrintController
                    ppc = pdoc.PrintController
                    pdoc.DefaultPageSettings.Landscape = True
                    AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                    AddHandler pdoc.EndPrint, AddressOf SaveImage
                    pdoc.Print()
                    ppc = Nothing
                    pdoc.Dispose()
                    RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                    RemoveHandler pdoc.EndPrint, AddressOf SaveImage
                Loop
            End If

            ' After the pages are saved, the completion flags are set, the page counter is reset
            ' and the starting directory is restored.
            PrintPageNoFile = 0
            InputDataComplete = True
            CompSummaryComplete = True
            Environment.CurrentDirectory = CWD
            If Not ppc Is Nothing Then
                ppc = Nothing
            End If
            pdoc.Dispose()
        End If

        Me.Cursor = Cursors.Arrow
        Application.DoEvents()
        ' Dividing by 1.2 reverses the earlier widening before the message form closes.
        MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width / 1.2
        MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width / 1.2
        MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width / 1.2
        MessageformForm.BtnCancel.Width = MessageformForm.BtnCancel.Width / 1.2
        MessageformForm.Panel1.Width = MessageformForm.Panel1.Width / 1.2
        MessageformForm.Width = MessageformForm.Width / 1.2
        MessageformForm.Close()
' Reached directly when print options were not accepted, as well as after normal completion.
L2:
        Me.Cursor = Cursors.Arrow
        Application.DoEvents()
        SummaryPrint = False
        Exit Sub

Err_Handler:
        ' The error path closes the message form if it is still open and restores the cursor. It
        ' restores the directory only when the file path had saved it.
        If Not MessageformForm Is Nothing AndAlso Not MessageformForm.IsDisposed Then MessageformForm.Close()
        Me.Cursor = Cursors.Arrow
        SummaryPrint = False
        If Not SavedDir Is Nothing Then Environment.CurrentDirectory = SavedDir
        ' A "Cancel was selected." error is ignored. Any other error is shown and followed by
        ' SaveProject.
        If ErrorToString(Err().Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err().Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so nothing in this file connects it to a control. Its concrete data
    ''' test has no statements in its body, so only the close and the refresh take effect.
    ''' </summary>
    Private Sub BacktoSpans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompDesignForm.Close()
        InitializeCompDesign = False
        If NoofSpans = 1 And Not ConcStrength(1) <= 0 And Not ConcDens(1) <= 0 Or NoofSpans > 1 And Not ConcStrength(1) <= 0 _
        And Not ConcDens(1) <= 0 And Not NegReoCentre(2) <= 0 And Not ConcStrength(NoofSpans) <= 0 _
        And Not ConcDens(NoofSpans) <= 0 And Not NegReoCentre(NoofSpans) <= 0 Then
        End If
        SpanInformationForm.Refresh()
    End Sub

    ''' <summary>
    ''' Has no Handles clause. When run, it replaces any composite input form with a new instance,
    ''' closes the point load form, then closes this form.
    ''' </summary>
    Private Sub BacktoComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (CompositeInputForm Is Nothing) = False Then
            InitializeCompositeInput = False
            CompositeInputForm.Close()
        End If
        CompositeInputForm = New CompositeInput
        CompositeInputForm.Show()
        If (FormPointLoadForm Is Nothing) = False Then
            InitializeFormPointload = False
            FormPointLoadForm.Close()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns to the analysis output screen. It creates that form if needed, reruns the slab
    ''' design and switches the output form into results mode.
    ''' </summary>
    Private Sub BacktoGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BacktoGraph.Click
        On Error GoTo Err_Handler
        CompDesignForm.Close()
        CompDesignForm = Nothing
        InitializeCompDesign = False
        If CompAnalOutputForm Is Nothing Then
            InitializeCompAnalOutput = False
            CompAnalOutputForm = New CompAnalOutput
        End If
        ' Exactly one zoom button is shown: ZoomOne when ZoomSpan is empty, ZoomAll otherwise.
        If ZoomSpan = "" Then
            CompAnalOutputForm.ZoomAll.Visible = False
            CompAnalOutputForm.ZoomOne.Visible = True
        Else
            CompAnalOutputForm.ZoomOne.Visible = False
            CompAnalOutputForm.ZoomAll.Visible = True
        End If
        CompAnalOutputForm.Show()
        ' The design routine is chosen by DesignStandard; "AS" selects SlabDesignAS and any other
        ' value selects SlabDesignBS. It runs before the refresh so the output form shows current
        ' results.
        If DesignStandard = "AS" Then
            CompositeCalculations.SlabDesignAS()
        Else
            CompositeCalculations.SlabDesignBS()
        End If
        CompAnalOutputForm.Refresh()
        CompAnalOutputForm.CompDesignButton.Visible = False
        CompAnalOutputForm.TabResults.Visible = True
        CompAnalOutputForm.toolAudit.Visible = True
        Exit Sub
Err_Handler:
        If ErrorToString(Err().Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err().Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Sets toolItemClosed to False on the output form before closing it. It then closes this form,
    ''' shows the span input form and calls ReturnSpanInput.
    ''' </summary>
    Private Sub BacktoSpans_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BacktoSpans.Click
        If (CompAnalOutputForm Is Nothing) = False Then
            CompAnalOutputForm.toolItemClosed = False
            InitializeCompAnalOutput = False
            CompAnalOutputForm.Close()
        End If
        InitializeCompDesign = False
        Me.Close()
        ' The concrete data test has no statements in its body, so the span form is shown whatever
        ' its result.
        If NoofSpans = 1 And Not ConcStrength(1) <= 0 And Not ConcDens(1) <= 0 Or NoofSpans > 1 And Not ConcStrength(1) <= 0 _
        And Not ConcDens(1) <= 0 And Not NegReoCentre(2) <= 0 And Not ConcStrength(NoofSpans) <= 0 _
        And Not ConcDens(NoofSpans) <= 0 And Not NegReoCentre(NoofSpans) <= 0 Then
        End If
        SpanInformationForm.Refresh()
        SpanInformationForm.Show()
        ReturnSpanInput()
    End Sub

    ''' <summary>
    ''' The help file name and title are set before HelpForm is shown.
    ''' </summary>
    Private Sub Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help.Click
        ThisHelpFile = "CompDesResHelp.rtf"
        ThisTitle = "Composite slab design tabulated output screen help tips"
        HelpForm.Show()
    End Sub

    ''' <summary>
    ''' Opens a new composite input form and closes the point load, analysis output and design
    ''' forms. The span input form is hidden if it was visible.
    ''' </summary>
    Private Sub BacktoCompInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BacktoCompInput.Click
        On Error GoTo Err_Handler
        ' Any existing composite input form is closed and its Initialize flag cleared before the
        ' new instance replaces it.
        If (CompositeInputForm Is Nothing) = False Then
            InitializeCompositeInput = False
            CompositeInputForm.Close()
        End If
        CompositeInputForm = New CompositeInput
        CompositeInputForm.Show()
        If (FormPointLoadForm Is Nothing) = False Then
            InitializeFormPointload = False
            FormPointLoadForm.Close()
        End If
        If (CompAnalOutputForm Is Nothing) = False Then
            InitializeCompAnalOutput = False
            CompAnalOutputForm.Close()
        End If
        Me.Close()
        If SpanInformationForm.Visible = True Then
            SpanInformationForm.Hide()
        End If
        Exit Sub
Err_Handler:
        If ErrorToString(Err().Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err().Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
        Exit Sub

    End Sub

End Class
