' Handles the composite design form's window scaling, a flashing input-information label, toolbar
' moves between the composite and formwork forms, printing of the form, and output of the
' composite slab audit. The handlers share module-level state: the form instances and their
' Initialize flags, IsPrinting, DesignStandard, the Formwork and Composite switches, and the audit
' paging flags. The audit handler reruns the slab design and then shows PrintOptions. It either
' prints once to a printer or preview, or renders pages through PreviewPrintController into
' numbered bitmap files, repeating until CompAuditComplete is set. Most handlers share an error
' block that exits quietly when the error text is "Cancel was selected." and otherwise reports the
' error and calls SaveProject.
Partial Public Class CompDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The body is empty, so calling it has no effect on this form.
    ''' </summary>
    Sub ProcessPrevNext()
        'Me.Show And Timer events are used instead
    End Sub

    ''' <summary>
    ''' Scales every control by the ratio of the new size to the last recorded size. For example,
    ''' with formHeight 600 and a new Height of 720, heightRatio is 1.2.
    ''' </summary>
    Private Sub compdesign_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

        ' A formHeight of zero means no baseline size has been stored yet, and dividing by it
        ' would not give a usable ratio.
        If InitializeCompDesign = False Or formHeight = 0 Then Exit Sub

        'when form is minimised
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        Dim heightRatio As Double
        Dim widthRatio As Double
        ' The cover panel hides the control-by-control redraw while scaling. It is skipped during
        ' printing so that the print handler's own cover and button visibility are not changed
        ' mid-print.
        If IsPrinting = False Then
            panelCover.Visible = True
            Me.Refresh()
            ' DoEvents lets the cover paint before the scaling work starts.
            Application.DoEvents()
        End If
        ' CDbl forces floating-point division. The ratios are relative to the previous size, not
        ' the original one, so successive resizes compound.
        heightRatio = CDbl(Me.Height) / formHeight
        widthRatio = CDbl(Me.Width) / formWidth

        ThisForm = "yes"

        ScaleControls(Me, widthRatio, heightRatio)

        ' The new size becomes the baseline for the next resize; without this, every later ratio
        ' would be measured against a stale size and controls would be over-scaled.
        formHeight = Me.Height
        formWidth = Me.Width

        If IsPrinting = False Then
            panelCover.Visible = False
            Me.Refresh()
            Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Count is Static, so it keeps its value between ticks for this form instance and is never
    ''' reset here. While BandBeam is 1, ticks 1 to 15 each toggle the label. Starting from visible,
    ''' the 15th toggle leaves it hidden, and tick 16 onward forces it visible, so the flashing
    ''' happens only once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        'flashes input fields information so that it looks like a background form

        Static Count

        On Error GoTo PROC_ERR

        If BandBeam = 1 Then
            Count = Count + 1
            If Count <= 15 Then
                txtInputInfo.Visible = Not txtInputInfo.Visible
            Else
                txtInputInfo.Visible = True
            End If
        End If

        Exit Sub

PROC_ERR:
        ' The error is matched by its message text. A cancel exits without saving; any other error
        ' is shown and the project is saved before the handler returns.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only if attached with AddHandler. The design form
    ''' is closed and its reference and Initialize flag are cleared, so the next use builds a fresh
    ''' instance.
    ''' </summary>
    Private Sub toolCompositeSlab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'draws the member detail form
        On Error GoTo PROC_ERR

        CompDesignForm.Close()
        CompDesignForm = Nothing
        InitializeCompDesign = False


        ' The output form is created only when missing. Its Initialize flag is cleared first so
        ' the new instance initialises itself.
        If CompAnalOutputForm Is Nothing Then
            InitializeCompAnalOutput = False
            Dim Comp As New CompAnalOutput
            CompAnalOutputForm = Comp
        End If
        CompAnalOutputForm.Show()

        'calls the sub routine which designs the slab and provides design tables
        If DesignStandard = "AS" Then
            ' Only the exact value "AS" selects the AS routine; any other value, including an
            ' empty one, runs the BS design.
            Call CompositeCalculations.SlabDesignAS()
        Else
            Call CompositeCalculations.SlabDesignBS()
        End If

        CompAnalOutputForm.Refresh()

        ' Runs after the design has drawn its tables: the design button is hidden and the results
        ' tab and audit tool are shown.
        CompAnalOutputForm.CompDesignButton.Visible = False
        CompAnalOutputForm.TabResults.Visible = True
        CompAnalOutputForm.toolAudit.Visible = True

        Exit Sub

PROC_ERR:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If


    End Sub

    ''' <summary>
    ''' Also has no Handles clause. Formwork is tested before Composite, so when both are 1 only the
    ''' formwork output is drawn.
    ''' </summary>
    Private Sub toolAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'moves from deck analysis to deck design
        On Error GoTo PROC_ERR

        CompDesignForm.Visible = False
        If Formwork = 1 Then
            FormworkDesignForm.Visible = False
            DrawOutputFmwk() 'plus sets Fmwk as active form
            CompAnalOutputForm.toolAudit.Visible = True
            CompAnalOutputForm.Visible = True
        Else
            If Composite = 1 Then
                ZoomSpan = ""
                x1 = 1
                Call PrepareImages()
                AnalyseSlab()
                ' The audit tool is hidden on the composite analysis path but shown on the
                ' formwork path.
                CompAnalOutputForm.toolAudit.Visible = False
            End If
        End If

        Exit Sub

PROC_ERR:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If

    End Sub

    Private Sub FormPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormPrint.Click

        ' Printing mode is set before the cover is shown so that any resize during the print does
        ' not toggle the cover panel.
        IsPrinting = True

        lblProjectName.Focus()
        panelCover.Visible = True

        ' Navigation buttons are hidden so they do not appear in the printout. They are all made
        ' visible again afterwards, and BacktoCompInput is shown even when fc is 0.
        BacktoSpans.Visible = False
        BacktoGraph.Visible = False

        If fc = 0 Then
            BacktoCompInput.Visible = False
        Else
            BacktoCompInput.Visible = True
        End If

        'prints out Fmwk or Slab results or design
        If Formwork = 1 Then
        ElseIf Composite = 1 Then
            ' The formwork branch is empty, so in that case Tag keeps whatever value it already
            ' had.
            Me.Tag = "Composite Slab Design Results"
        End If

        ' Refresh and DoEvents make the hidden buttons and the cover repaint before Printing.Print
        ' captures the form.
        Me.Refresh()
        Application.DoEvents()

        Printing.Print(Me)

        panelCover.Visible = False
        BacktoSpans.Visible = True
        BacktoGraph.Visible = True
        BacktoCompInput.Visible = True
        Me.Refresh()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Also has no Handles clause. The formwork design form is built lazily, shown, its tabs are
    ''' activated, and only then is this form hidden.
    ''' </summary>
    Private Sub toolDesignStageI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'draws the main input form
        On Error GoTo PROC_ERR

        'needs to check if fmwk design has been printed
        If PrintFmwkDes = 0 Then
        End If

        If FormworkDesignForm Is Nothing Then
            InitializeFormworkDesign = False
            Dim Fmwk As New FormworkDesign
            FormworkDesignForm = Fmwk
        End If
        ' With more than one block the label shows the position, e.g. XCount 2 and NoofBlocks 3
        ' give "Current Block: 2 of (3)". With one block the label is left unchanged.
        If NoofBlocks > 1 Then
            FormworkDesignForm.lblCurrentBlock.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        End If
        FormworkDesignForm.Visible = True

        'process prebious and next is required to activate the specified tabs
        'this is also called in the show event so that it activates itself
        FormworkDesignForm.ProcessPrevAndNext()

        'Show sets Fmwkactive form
        Me.Visible = False

        Exit Sub

PROC_ERR:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If


    End Sub

    Private Sub toolAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAudit.Click
        On Error GoTo PROC_ERR
        ' The starting working directory is kept so the error block can restore it; the file
        ' output path changes the current directory.
        Dim StartDir As String = Environment.CurrentDirectory

        InitializePrintOptions = False
        Dim PrintOption As New PrintOptions

        Application.DoEvents()
        'this is required so the printing form is drawn

        'separate flag needed to change the header to form
        CompAuditPrint = True
        ' The paging state is reset so each audit starts at page 1 with the completion flag clear.
        CompAuditComplete = False
        PageNoAudit = 1
        InputOnly = False
        SummaryPrint = False
        PrintPageNo = 0

        Me.Cursor = Cursors.WaitCursor

        ' The formwork results branch is empty, so only the composite design or composite analysis
        ' form produces an audit; for any other form only the cursor is restored.
        If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
        ElseIf Common.CurrentForm = CurrentFormEnum.CompositeSlabDesign Or CurrentForm = CurrentFormEnum.CompositeAnalysisResults Then

            Call PrepareImages()

            ' CurrentForm is forced to the design form even when the audit starts from the
            ' analysis results.
            CurrentForm = CurrentFormEnum.CompositeSlabDesign

            'adjusted in code so resize events etc take affect
            Application.DoEvents()
            'draw slab output

            'draws grid and titles
            If DesignStandard = "AS" Then
                ' The design is rerun so the grid and titles are drawn before the audit pages are
                ' produced.
                Call CompositeCalculations.SlabDesignAS()
            Else
                Call CompositeCalculations.SlabDesignBS()
            End If

            BacktoGraph.Visible = True
            BacktoSpans.Visible = True
            BacktoCompInput.Visible = True
            Me.Refresh()
            Application.DoEvents()

            'sets and prints the audit
            PrintOption.ShowDialog()
            ' The dialog is disposed straight away; PrintOptionOK and PrinterOptions are read
            ' after it has closed.
            PrintOption.Dispose()

            If PrintOptionOK = True Then

                Dim Flag As Boolean = True

                If (PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview) Or (PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter) Then

                    ' Any pending printer document is discarded before the new options are
                    ' applied. Duplex is copied only when the user chose a non-default value.
                    Printer.KillDoc()
                    If (PrinterOptions.Duplex <> System.Drawing.Printing.Duplex.Default) Then
                        Printer.Duplex = PrinterOptions.Duplex
                    End If
                    Printer.PrintAction = PrinterOptions.PrintAction 'printaction property should be set to printtoprinter
                    ' Flag is cleared on the first pass, so this loop body runs exactly once.
                    Do
                        CompositeCalculations.PrintingCompSlabAudit()
                        Flag = False
                    Loop While Flag

                    ThisCancel = False

                ElseIf PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToFile Then

                    ' File output path: each page is rendered by a PreviewPrintController, and
                    ' SaveImage, attached to EndPrint, writes the page images to disk.
                    Common.initializeprintdocument = False
                    If Not pdoc Is Nothing Then
                        pdoc = Nothing
                    End If
                    Dim NewFolder As Boolean = False
                    'enables all pages to be printed
                    PrintPageNoFile = 1
                    PrintLineFile = 10000
                    ThisNewPage = False

                    Dim CurrentFolderName As String
                    CurrentFolderName = Environment.CurrentDirectory

                    Dim dlgSave As New SaveFileDialog
                    dlgSave.Filter = "Results Image File | *.bmp"
                    dlgSave.Title = "Choose the folder and file name"
                    ' The overwrite prompt is off because existing page files are checked and
                    ' handled below.
                    dlgSave.OverwritePrompt = False

                    ThisFolderName = Environment.CurrentDirectory

                    ' When the current directory exists, the dialog opens there with ProjectName
                    ' followed by "CMAudit" as the default name.
                    If My.Computer.FileSystem.DirectoryExists(ThisFolderName) = True Then
                        NewFolder = False
                        dlgSave.InitialDirectory = Environment.CurrentDirectory
                        dlgSave.FileName = ProjectName & "CMAudit"
                    Else
                        NewFolder = True
                    End If

                    UserAction = dlgSave.ShowDialog
                    ' UserAction holds a DialogResult, where 2 is Cancel and 1 is OK. Cancel
                    ' closes any message form, drops the print document, restores the cursor and
                    ' leaves.
                    If UserAction = 2 Then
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
                    ElseIf UserAction = 1 Then
                        ThisFolderName = My.Computer.FileSystem.GetParentPath(dlgSave.FileName)
                        MainFileName = System.IO.Path.GetFileName(dlgSave.FileName)
                        ' The last four characters are removed on the assumption of a ".bmp" style
                        ' extension, e.g. "ProjCMAudit.bmp" becomes "ProjCMAudit". Pages are then
                        ' named ProjCMAuditPg1.bmp, ProjCMAuditPg2.bmp and so on.
                        MainFileName = Strings.Left(MainFileName, Len(MainFileName) - 4)
                    End If

                    pdoc = New System.Drawing.Printing.PrintDocument

                    'sets new properties for for printing to file
                    pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                    ppc = pdoc.PrintController

                    pdoc.DefaultPageSettings.Landscape = True

                    ' An empty folder name makes the user choose again; a second cancel exits.
                    If (ThisFolderName = "") Then
                        UserAction = dlgSave.ShowDialog
                        If UserAction = 2 Then
                            Exit Sub
                        Else
                            ProjectPath = My.Computer.FileSystem.GetParentPath(dlgSave.FileName)
                        End If
                    Else
                        'keeps user selected value
                    End If

                    If UserAction = 2 Then
                        Exit Sub
                    Else
                        ProjectPath = ThisFolderName
                        If My.Computer.FileSystem.DirectoryExists(ThisFolderName) = False Then
                            'if this folder does not exist then create it
                            NewFolder = True
                        Else
                            If NewFolder = False Then 'folder exists and user does not want a new folder, therefore the user has selected an existing folder
                                ' The working directory moves to the chosen folder. It is set back
                                ' to CurrentFolderName when the audit completes, or to StartDir on
                                ' error.
                                My.Computer.FileSystem.CurrentDirectory = ThisFolderName
                                Dim filesCheck = My.Computer.FileSystem.GetFiles(ThisFolderName)

                                If filesCheck.Count > 0 Then 'there are file in the folder
                                    Dim FileNameWCheck As String = MainFileName & "Pg1.bmp"
                                    Dim FileExistsCount As Integer = 1
                                    Dim FileCount As Integer = 0 'repeat of first page print
                                    Dim AllFilesDeleted As Integer = 0

                                    Dim FileExists As Boolean = False
                                    Dim j As Integer = 1
                                    ' Checks Pg1 to Pg40 and counts how many exist. For example,
                                    ' if Pg1, Pg2 and Pg5 exist, AllFilesDeleted is 3.
                                    Do
                                        If (My.Computer.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & j & ".bmp")) Then
                                            FileExists = True
                                            AllFilesDeleted = AllFilesDeleted + 1
                                        End If
                                        j = j + 1
                                    Loop While j <= 40
                                    If FileExists = True Then

                                        Dim strResult As String = MsgBox("This file already exists, do you want to overwrite?", vbYesNo)
                                        If strResult = vbYes Then
                                            'overwrites the files
                                            Dim Continue2 As Boolean = True
                                            ' Walks upward from Pg1, deleting each file that
                                            ' exists, and stops at the first missing number once
                                            ' the deleted count reaches the found count. With Pg1,
                                            ' Pg2 and Pg5: 1 and 2 are deleted, 3 and 4 are
                                            ' skipped while the count is 2, 5 is deleted, and the
                                            ' loop stops at 6.
                                            Do While Continue2

                                                FileNameWCheck = ThisFolderName & "\" & MainFileName & "Pg" & FileExistsCount & ".bmp"
                                                If (My.Computer.FileSystem.FileExists(FileNameWCheck)) Then
                                                    My.Computer.FileSystem.DeleteFile(FileNameWCheck)
                                                    FileExistsCount = FileExistsCount + 1
                                                    FileCount = FileCount + 1
                                                Else
                                                    FileExistsCount = FileExistsCount + 1
                                                    If FileCount >= AllFilesDeleted Then
                                                        Continue2 = False
                                                    End If
                                                End If
                                            Loop

                                            ProjectPath = ThisFolderName

                                        ElseIf strResult = vbNo Then

                                            ' Declining the overwrite sends all pages to a "New
                                            ' Folder" subfolder of the chosen folder.
                                            MsgBox("Files will be saved in a new folder, please rename folder once complete")
                                            My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\New Folder")
                                            ProjectPath = ThisFolderName & "\New Folder"

                                        End If


                                    End If

                                Else 'there are no files in the folder so save as normal
                                End If

                            End If
                        End If
                    End If

                    ' The handlers are attached for this single Print call and then removed, so
                    ' later passes do not stack duplicate handlers.
                    AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                    AddHandler pdoc.EndPrint, AddressOf SaveImage

                    pdoc.Print() 'prints and saves

                    RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                    RemoveHandler pdoc.EndPrint, AddressOf SaveImage

                    'the follwoing information is used to set the start position of the image
                    If SummaryPrint = True Then

                        'after printing change back to normal
                        PrintPageNoFile = 0

                        'move back up a folder level to the project folder
                        Environment.CurrentDirectory = CurrentFolderName

                        pdoc.Dispose()
                    Else
                        If CompAuditPrint = True Then
                            ' When one pass finished the whole audit, the controller and document
                            ' are released and the original directory is restored.
                            If CompAuditComplete = True Then
                                'must occur last when all pages are printed
                                PrintPageNoFile = 0
                                'move back up a folder level to the project folder
                                Environment.CurrentDirectory = CurrentFolderName
                                If Not ppc Is Nothing Then
                                    ppc = Nothing
                                End If
                                If Not pdoc Is Nothing Then
                                    pdoc.Dispose()
                                    pdoc = Nothing
                                End If

                                GC.Collect()

                            Else
                                ' Each pass builds a new PrintDocument with the same settings and
                                ' handlers and prints the next batch. Nothing in the loop sets
                                ' CompAuditComplete itself, so it ends only when a call made
                                ' during pdoc.Print sets it.
                                Do While CompAuditComplete = False

                                    If Not ppc Is Nothing Then

                                        ppc = Nothing

                                    End If
                                    If Not pdoc Is Nothing Then
                                        pdoc.Dispose()
                                    End If

                                    pdoc.Dispose()
                                    GC.Collect()

                                    pdoc = New System.Drawing.Printing.PrintDocument
                                    pdoc.Dispose()
                                    'sets new properties for for printing to file
                                    pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                                    ppc = pdoc.PrintController
                                    pdoc.DefaultPageSettings.Landscape = True

                                    AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                                    AddHandler pdoc.EndPrint, AddressOf SaveImage

                                    pdoc.Print() 'prints and saves, ensure UserAction has the value required since the last save dialogue box

                                    ppc = Nothing
                                    pdoc.Dispose()

                                    RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                                    RemoveHandler pdoc.EndPrint, AddressOf SaveImage

                                    If CompAuditComplete = True Then
                                        'must occur last when all pages are printed
                                        PrintPageNoFile = 0
                                        'move back up a folder level to the project folder
                                        Environment.CurrentDirectory = CurrentFolderName

                                        pdoc.Dispose()

                                        If Not MessageformForm Is Nothing Then
                                            MessageformForm.lblSubMessage2.Text = "Saving audit results complete"
                                            ' PageNoAudit started at 1, so one is subtracted for
                                            ' the total, e.g. a value of 7 reports 6 images.
                                            MessageformForm.lblSubMessage3.Text = "Total number of images/pages " & (PageNoAudit - 1)
                                            MessageformForm.Refresh()
                                        End If
                                    End If
                                Loop

                            End If
                            'add in other print files here as otherwise this is duplicating two processes

                        End If
                    End If
                End If

                ' The message form is closed on both output paths once the dialog was confirmed.
                If Not MessageformForm Is Nothing Then
                    MessageformForm.Cursor = Cursors.Arrow
                    MessageformForm.lblSubMessage.Visible = False
                    MessageformForm.lblSubMessage2.Visible = False
                    MessageformForm.BtnCancel.Visible = False
                    MessageformForm.Close()
                End If
            End If

        End If

        Application.DoEvents()
        Me.Cursor = Cursors.Arrow
        ' Clearing the audit flag returns later printing to the normal header.
        CompAuditPrint = False

        Exit Sub

PROC_ERR:
        ' The error path repeats the normal cleanup and also restores the starting working
        ' directory before reporting the error.
        If MessageformForm IsNot Nothing Then MessageformForm.Close()
        Me.Cursor = Cursors.Arrow
        CompAuditPrint = False
        Environment.CurrentDirectory = StartDir
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub


End Class
