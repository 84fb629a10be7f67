' Prints a composite slab design summary, sending it to a print preview, a printer or a set of
' bitmap files, depending on the action chosen in the PrintOptions dialog. A MessageForm is
' widened, centred over this form and used as a progress display showing "Step n of MaxSteps". The
' preview and printer branches share one flow through the Printer object: PrintingInputData, then
' PrintCompResultsSummary, then PrintingFooterPageNo and EndDoc. The file branch instead asks for
' a file name, clears or relocates earlier page images, and prints a PrintDocument whose page and
' end handlers belong to SpanInputCheck. Runtime errors go to Err_Handler, which restores the
' cursor, SummaryPrint and the working directory.
Imports System.Drawing.Printing

Partial Public Class CompAnalOutput
    Inherits System.Windows.Forms.Form

    Private Sub toolsummarynoinput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolSummaryNoInput.Click
        'Prints Summary of results
        On Error GoTo Err_Handler
        ' The starting directory is captured before anything else so that Err_Handler can restore
        ' it, because the file branch changes the current directory to the chosen folder.
        Dim StartDir As String = System.Environment.CurrentDirectory
        InitializePrintOptions = False
        Dim PrintOptionsForm1 As New PrintOptions()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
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
        ' ShowDialog blocks until PrintOptions closes. Nothing below runs unless PrintOptionOK is
        ' true afterwards, and PrinterOptions.PrintAction then selects the branch.
        PrintOptionsForm1.ShowDialog()
        If PrintOptionOK Then

            InitializeMessageForm = False
            If MessageformForm IsNot Nothing Then MessageformForm = Nothing
            Dim MessageformForm1 As New MessageForm()
            ' The new form is held in the shared MessageformForm so that Err_Handler can close it
            ' if a step fails.
            MessageformForm = MessageformForm1
            MessageformForm.Cursor = Cursors.WaitCursor
            MessageformForm.lblSubMessage2.Visible = True
            MessageformForm.BtnCancel.Visible = True


            ' The form, its panel, labels and Cancel button are widened by 20 percent here and
            ' divided by 1.2 again before closing. For a label 250 wide, that is 300 during
            ' printing and 250 afterwards.
            MessageformForm.Width = MessageformForm.Width * 1.2
            MessageformForm.Panel1.Width = MessageformForm.Panel1.Width * 1.2
            MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width * 1.2
            MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width * 1.2
            MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width * 1.2
            MessageformForm.BtnCancel.Width = MessageformForm.BtnCancel.Width * 1.2
            ' Cancel is right-aligned with the widened lblSubMessage: its left edge is
            ' lblSubMessage.Left plus lblSubMessage.Width minus its own width.
            MessageformForm.BtnCancel.Left = MessageformForm.lblSubMessage.Left + MessageformForm.lblSubMessage.Width - MessageformForm.BtnCancel.Width
            MessageformForm.Height = MessageformForm.Panel1.Height
            MessageformForm.Width = MessageformForm.Panel1.Width

            Application.DoEvents()
            Dim objectOldPosInventory As New Object
            ' Centres the message over this form. With this form at X 100 and width 800, and a
            ' message 360 wide, X is 100 + 400 - 180 = 320.
            MessageformForm.Location = New Point(Location.X + Me.Width / 2 - MessageformForm.Width / 2, Location.Y + Me.Height / 2 - MessageformForm.Height / 2)
            MessageformForm.lblMessage.Text = "Please wait while design summary is prepared ...."
            MessageformForm.lblSubMessage.Visible = True
            MessageformForm.lblSubMessage.Text = "Generating input data ....."
            MessageformForm.lblSubMessage2.Text = "Please wait ....."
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
            thisstep = 1
            ' MaxSteps starts at 4, or 3 when ConcStrength(1) is zero. Each branch below then adds
            ' to it and removes one step for each optional section that will not be printed.
            MaxSteps = 4
            If ConcStrength(1) = 0 Then
                MaxSteps = MaxSteps - 1
            End If
            If PrinterOptions.PrintAction = PrintAction.PrintToPreview Then
                'Printing to preview

                Printer.KillDoc()
                If PrinterOptions.Duplex <> System.Drawing.Printing.Duplex.Default Then
                    Printer.Duplex = PrinterOptions.Duplex
                End If
                Printer.PrintAction = PrinterOptions.PrintAction


                ' PreviewMaximize runs on its own thread for the whole preview pass and is aborted
                ' when the branch finishes.
                Dim MyThread As New System.Threading.Thread(AddressOf PreviewMaximize)
                MyThread.Start()
                Printer.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview

                'Commence printing
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                    'This does not print results
                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                    Dim Loopflag As Boolean
                    Loopflag = True
                    ' Adds 7. With ConcStrength(1) nonzero, FireResPeriod 0, NoofPointloads 2,
                    ' FlexCrackControl 1 and NoofSpans 3, the total becomes 4 + 7 - 1 = 10.
                    MaxSteps = MaxSteps + 8 - 1
                    ' The body runs at most once, because Loopflag is cleared at the end. The Do
                    ' block exists so that Exit Do can abandon the remaining stages when the user
                    ' cancels.
                    Do
                        Application.DoEvents()
                        ' ThisCancel is tested before and after each long call, so a cancel picked
                        ' up during DoEvents stops the sequence before the next stage starts.
                        If ThisCancel Then Exit Do
                        If FireResPeriod = 0 Then MaxSteps = MaxSteps - 1
                        If NoofPointloads = 0 Then MaxSteps = MaxSteps - 1
                        If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps = MaxSteps - 1
                        If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps = MaxSteps - 1

                        PrintInputFmwk = False
                        PrintInputComp = False
                        MessageformForm.lblSubMessage.Text = "Generating input data ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        MessageformForm.Refresh()
                        thisstep = thisstep + 1
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        PrintingInputData()
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        ' Results are generated only if PrintOptionOK is still true after the
                        ' input data has been printed.
                        If PrintOptionOK Then
                            'slabresultsprint
                            MessageformForm.lblSubMessage.Text = "Generating composite slab design results ....."
                            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                            thisstep = thisstep + 1
                            MessageformForm.Refresh()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                            PrintCompResultsSummary()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                        End If
                        ' A cancel jumps past the footer and EndDoc, leaving the document
                        ' unfinished. Each run therefore calls Printer.KillDoc before building a
                        ' new one.
                        PrintingFooterPageNo()
                        Printer.EndDoc()
                        Loopflag = False
                    Loop While Loopflag = True
                    ' ThisCancel is cleared after the loop so that the next run does not start out
                    ' cancelled.
                    ThisCancel = False
                End If
                MyThread.Abort()

            ElseIf PrinterOptions.PrintAction = PrintAction.PrintToPrinter Then

                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                    'This does not print Results 
                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then 'Composite slab design
                    ' Unlike the preview branch, the printer is reset only for
                    ' CompositeSlabDesign. The step count and stage order that follow match the
                    ' preview loop.
                    Printer.KillDoc()
                    If PrinterOptions.Duplex <> Duplex.Default Then
                        Printer.Duplex = PrinterOptions.Duplex
                    End If
                    Printer.PrintAction = PrinterOptions.PrintAction

                    Dim Loopflag As Boolean
                    Loopflag = True
                    MaxSteps = MaxSteps + 8 - 1
                    Do
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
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
                        If ThisCancel Then Exit Do
                        PrintingInputData()
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        If PrintOptionOK Then
                            'slab design results
                            MessageformForm.lblSubMessage.Text = "Generating composite slab design results ....."
                            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                            thisstep = thisstep + 1
                            MessageformForm.Refresh()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                            PrintCompResultsSummary()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                        End If
                        PrintingFooterPageNo()
                        Printer.EndDoc()
                        Loopflag = False
                    Loop While Loopflag = True
                    ThisCancel = False
                End If
            ElseIf PrinterOptions.PrintAction = PrintAction.PrintToFile Then
                'Printing to image (bitmap) file. This involves 
                'saving the printing preview to image files in bmp format
                MessageformForm.BtnCancel.Visible = False
                PrintInputFmwk = False
                PrintInputComp = False

                ' Adds 7 as in the other branches, then removes the same optional sections, so the
                ' file step total matches the preview and printer totals.
                MaxSteps = MaxSteps + 7
                FirstTitle = True

                If FireResPeriod = 0 Then MaxSteps = MaxSteps - 1
                If NoofPointloads = 0 Then MaxSteps = MaxSteps - 1
                If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps = MaxSteps - 1
                If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps = MaxSteps - 1

                InitializePrintDocument = False
                If pdoc IsNot Nothing Then pdoc = Nothing

                ' F marks a missing folder. While F is true, the search for earlier page images
                ' below is skipped.
                Dim F As Boolean
                F = False
                Dim pdoc1 As New PrintDocument
                pdoc = pdoc1
                PrintPageNoFile = 1
                InputDataComplete = False
                CompSummaryComplete = False
                PrintLineFile = 100
                ThisNewPage = False
                Dim NowDir As String = System.Environment.CurrentDirectory
                Dim SaveDir As New System.Windows.Forms.SaveFileDialog

                SaveDir.Filter = "Results Image File | *.bmp"
                SaveDir.Title = "Choose the folder and file name"
                ' The dialog's own overwrite prompt is off, because the pages are saved under the
                ' chosen name plus a PgN suffix. Overwriting is decided by the page-file check
                ' further down.
                SaveDir.OverwritePrompt = False
                ThisFolderName = System.Environment.CurrentDirectory
                If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                    F = False
                    SaveDir.InitialDirectory = System.Environment.CurrentDirectory
                    ' The suggested file name is the project name followed by CM.
                    SaveDir.FileName = ProjectName & "CM"
                Else
                    F = True
                End If

                ' ShowDialog returns a DialogResult, and its OK and Cancel values equal vbOK and
                ' vbCancel. On Cancel the message form is closed, the cursor is restored and the
                ' method returns.
                UserAction = SaveDir.ShowDialog()
                If UserAction = vbCancel Then
                    InitializeMessageForm = False
                    If MessageformForm IsNot Nothing Then
                        MessageformForm.Close()
                        MessageformForm = Nothing
                    End If
                    If pdoc IsNot Nothing Then pdoc = Nothing
                    Me.Cursor = Cursors.Arrow
                    Me.Refresh()
                    Exit Sub
                ElseIf UserAction = vbOK Then
                    ThisFolderName = My.Computer.FileSystem.GetParentPath(SaveDir.FileName)
                    MainFileName = System.IO.Path.GetFileName(SaveDir.FileName)
                    ' Drops the last four characters, meaning the extension. "JobCM.bmp" becomes
                    ' "JobCM", and the pages are then looked up as "JobCMPg1.bmp", "JobCMPg2.bmp"
                    ' and so on.
                    MainFileName = Microsoft.VisualBasic.Left(MainFileName, Len(MainFileName) - 4)
                End If
                ' A PreviewPrintController renders pages in memory instead of sending them to a
                ' printer. The document is set to landscape.
                pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                ppc = pdoc.PrintController
                pdoc.DefaultPageSettings.Landscape = True
                If ThisFolderName = "" Then
                    UserAction = SaveDir.ShowDialog()
                    If UserAction = vbCancel Then
                        Exit Sub
                    Else
                        ProjectPath = My.Computer.FileSystem.GetParentPath(SaveDir.FileName)
                    End If
                Else

                End If
                If UserAction = vbCancel Then
                    Exit Sub
                End If
                ProjectPath = ThisFolderName
                ' F is set when the chosen folder does not exist. Otherwise, provided F was still
                ' false, the folder becomes the current directory and is checked for earlier
                ' pages.
                If My.Computer.FileSystem.DirectoryExists(ThisFolderName) = False Then
                    F = True
                Else
                    If F = False Then
                        My.Computer.FileSystem.CurrentDirectory = ThisFolderName
                        Dim FileList As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
                        FileList = My.Computer.FileSystem.GetFiles(ThisFolderName)
                        Dim NoofFiles As Integer = FileList.Count
                        If NoofFiles > 0 Then
                            Dim ThisFile As String = MainFileName & "Pg1.bmp"
                            Dim FileNo As Integer = 1
                            Dim DelCount As Integer = 0
                            Dim FilesDel As Integer = 0
                            Dim ReplaceFlag As Boolean = False
                            Dim i As Integer
                            ' Only page numbers 1 to 40 are checked. FilesDel counts how many of
                            ' them exist, and that count later tells the delete loop when it may
                            ' stop.
                            For i = 1 To 40 Step 1
                                If FileIO.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & i & ".bmp") = True Then
                                    ReplaceFlag = True
                                    FilesDel = FilesDel + 1
                                End If
                            Next
                            If ReplaceFlag = True Then
                                Dim ReplaceInt As String = MsgBox("This file already exists, do you want to overwrite?", vbYesNo)
                                If ReplaceInt = vbYes Then
                                    Dim contloop As Boolean = True
                                    ' Deletes from Pg1 upward and stops at the first missing page
                                    ' number once at least as many pages are deleted as were counted. With
                                    ' Pg1, Pg2 and Pg5 present, FilesDel is 3: it deletes 1 and 2,
                                    ' passes 3 and 4 with DelCount 2, deletes 5, and stops at 6.
                                    Do While contloop = True
                                        ThisFile = ThisFolderName & "\" & MainFileName & "Pg" & FileNo & ".bmp"
                                        If FileIO.FileSystem.FileExists(ThisFile) Then
                                            FileIO.FileSystem.DeleteFile(ThisFile)
                                            FileNo = FileNo + 1
                                            DelCount = DelCount + 1
                                        Else
                                            FileNo = FileNo + 1
                                            If DelCount >= FilesDel Then contloop = False
                                        End If
                                    Loop
                                    ProjectPath = ThisFolderName
                                ElseIf ReplaceInt = vbNo Then
                                    ' If the user declines, the old pages are kept and ProjectPath
                                    ' moves to a "New Folder" subfolder of the chosen folder.
                                    MsgBox("Files will be saved in a new folder")

                                    My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\New Folder")
                                    ProjectPath = ThisFolderName & "\New Folder"
                                End If
                            End If
                        Else
                        End If
                    End If
                End If
                PrintPageNoFile = 0

                'Commence printing at this point
                If SpanInputCheck.CompSummaryComplete Then
                    PrintPageNoFile = 0
                    System.Environment.CurrentDirectory = NowDir
                    If SpanInputCheck.ppc IsNot Nothing Then SpanInputCheck.ppc = Nothing
                    If pdoc IsNot Nothing Then
                        pdoc.Dispose()
                        pdoc = Nothing
                    End If
                    GC.Collect()

                    PrintPageNoFile = 0
                    FirstTitle = False
                Else
                    ' Nothing in this loop body sets SpanInputCheck.CompSummaryComplete, so the
                    ' loop ends only when the code run by pdoc.Print sets it. Each pass builds a
                    ' fresh PrintDocument with a preview controller and landscape pages.
                    Do While SpanInputCheck.CompSummaryComplete = False
                        If SpanInputCheck.ppc IsNot Nothing Then SpanInputCheck.ppc = Nothing

                        If pdoc IsNot Nothing Then pdoc.Dispose()
                        pdoc.Dispose()
                        GC.Collect()
                        Dim pdocPrintPage As New PrintDocument
                        pdoc = pdocPrintPage
                        pdocPrintPage.Dispose()

                        pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                        SpanInputCheck.ppc = pdoc.PrintController
                        pdoc.DefaultPageSettings.Landscape = True
                        ' SpanInputCheck supplies both the page renderer and the EndPrint handler.
                        ' The handlers are removed after each pass and added again to the next
                        ' document.
                        AddHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
                        AddHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage

                        pdoc.Print()
                        SpanInputCheck.ppc = Nothing
                        pdoc.Dispose()
                        RemoveHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
                        RemoveHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage
                    Loop

                End If
                ' All completion flags are forced true and the directory is restored whatever the
                ' loop did, so the next run starts from a known state.
                PrintPageNoFile = 0
                InputDataComplete = True
                SpanInputCheck.CompSummaryComplete = True
                System.Environment.CurrentDirectory = NowDir
                If SpanInputCheck.ppc IsNot Nothing Then SpanInputCheck.ppc = Nothing

                pdoc.Dispose()
            End If

            Me.Cursor = Cursors.Arrow
            Application.DoEvents()
            ' Undoes the 20 percent widening before the shared message form is closed.
            MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width / 1.2
            MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width / 1.2
            MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width / 1.2
            MessageformForm.BtnCancel.Width = MessageformForm.BtnCancel.Width / 1.2
            MessageformForm.Panel1.Width = MessageformForm.Panel1.Width / 1.2
            MessageformForm.Width = MessageformForm.Width / 1.2
            MessageformForm.Close()
        End If
        Me.Cursor = Cursors.Arrow
        Application.DoEvents()

        ' SummaryPrint is cleared on a normal finish and in Err_Handler. The early returns leave it
        ' set.
        SummaryPrint = False
        ' Exit Sub keeps a normal finish from falling through into Err_Handler.
        Exit Sub
Err_Handler:
        If MessageformForm IsNot Nothing Then MessageformForm.Close()
        Me.Cursor = Cursors.Arrow
        SummaryPrint = False
        System.Environment.CurrentDirectory = StartDir
        ' An error whose text is "Cancel was selected." ends the method quietly. Any other error
        ' shows its message, then a second notice, and then the project is saved through
        ' SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Class
