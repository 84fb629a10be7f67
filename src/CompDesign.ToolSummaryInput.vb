' Builds the composite slab design summary, made of an input data page followed by the design
' results, and sends it to print preview, to a printer or to a series of bitmap files. The
' PrintOptions dialog chooses the output. Module-level flags such as SummaryPrint, PrintInputComp,
' FirstTitle, PrintPageNo, MaxSteps and thisstep are set first, then PrintingFormsReqd and
' CompositeCalculations produce the pages. A widened MessageForm shows step progress, and in the
' preview and printer paths ThisCancel is checked after each DoEvents so a cancel can stop the run
' between steps. For file output a fresh PrintDocument is printed repeatedly, with PrintPage and
' EndPrint handlers attached, until CompSummaryComplete becomes True.
Imports System.Threading
Imports System.IO
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging


Partial Public Class CompDesign
    Inherits Form

    ''' <summary>
    ''' Sets the shared print flags, asks for print options and then follows one branch per
    ''' PrintAction, so the flags must be set before PrintOptionsScreen.ShowDialog and before any
    ''' page routine runs.
    ''' </summary>
    Private Sub toolsummaryinput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSummaryInput.Click
        ' Any runtime error jumps to errorhandler. The cursor, the progress form and SummaryPrint
        ' are then reset there.
        On Error GoTo errorhandler
        ' Saved so errorhandler can put the working directory back, because the file branch may
        ' change it to the chosen output folder.
        Dim StartDir As String = System.Environment.CurrentDirectory

        InitializePrintOptions = False


        Dim PrintOptionsScreen As New PrintOptions
        Dim i As Integer
        Dim ThisThread As System.Threading.Thread

        Me.Cursor = Cursors.WaitCursor      'Show Hourglass cursor
        Application.DoEvents()
        ' These values are read by the page-generating routines. SummaryPrint stays True for the
        ' whole run and is cleared on both the normal exit and the error path.
        FirstTitle = True   'True if project or load span input is printed
        MsgStatus = "SUMMARY OF COMPOSITE SLAB DESIGN RESULTS"  'Message printed On heading
        PrintPageNo = 0 'Initialise print page number
        InputOnly = False   'Not input only as design has been done
        SummaryPrint = True 'Not for database use
        CompAuditPrint = False
        FmwkSummaryComplete = True

        ' The dialog is modal, and PrintOptionOK is read once it closes. When it is False, no
        ' message form or output is produced and only the cursor and SummaryPrint are reset.
        PrintOptionsScreen.ShowDialog()

        If PrintOptionOK Then    'PrintOptions form has been completed
            InitializeMessageForm = False
            If Not MessageformForm Is Nothing Then
                MessageformForm = Nothing
            End If
            ' A new MessageForm is created on every run and replaces the shared reference, so no
            ' sizing from an earlier run carries over.
            Dim tempMessFormForm As New MessageForm
            MessageformForm = tempMessFormForm
            MessageformForm.Cursor = Cursors.WaitCursor
            'adjust size as necessary
            MessageformForm.Width = MessageformForm.Width * 1.2
            MessageformForm.Panel1.Width = MessageformForm.Panel1.Width * 1.2
            MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width * 1.2
            MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width * 1.2
            MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width * 1.2
            MessageformForm.BtnCancel.Width = MessageformForm.BtnCancel.Width * 1.2
            ' Aligns the Cancel button's right edge with the right edge of lblSubMessage: Left =
            ' sub.Left + sub.Width - button width.
            MessageformForm.BtnCancel.Left = MessageformForm.lblSubMessage.Left + MessageformForm.lblSubMessage.Width - MessageformForm.BtnCancel.Width
            MessageformForm.lblSubMessage2.Visible = True
            MessageformForm.BtnCancel.Visible = True
            MessageformForm.Height = MessageformForm.Panel1.Height
            Application.DoEvents()
            ' Centres the message over this form. For example, a form at X 100 that is 800 wide,
            ' with a 480-wide message, gives X = 100 + 400 - 240 = 260.
            MessageformForm.Location = New Point(Location.X + Me.Width / 2 - MessageformForm.Width / 2, Location.Y + Me.Height / 2 - MessageformForm.Height / 2)
            MessageformForm.lblMessage.Text = "Please wait while design summary is prepared ...."
            MessageformForm.lblSubMessage.Visible = True
            MessageformForm.lblSubMessage.Text = "Generating input data ....."
            MessageformForm.lblSubMessage2.Text = "Please wait ...."
            Application.DoEvents()
            MessageformForm.Show()        'Show form
            Application.DoEvents()
            MessageformForm.Refresh()
            Application.DoEvents()
            MessageformForm.lblMessage.Visible = True
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Application.DoEvents()
            ' MaxSteps starts at 4 and drops to 3 when ConcStrength(1) is 0. Each print branch
            ' then adds 8 and removes one for each optional part that is absent. For example, with
            ' a nonzero strength, FireResPeriod 0, FlexCrackControl 2, point loads present and two
            ' spans, the total is 4 + 8 - 1 - 1 = 10.
            thisstep = 1
            MaxSteps = 4
            If ConcStrength(1) = 0 Then MaxSteps -= 1
            If PrinterOptions.PrintAction = PrintAction.PrintToPreview Then
                ' KillDoc drops any pending Printer document before the new one starts. Duplex is
                ' copied only when the chosen setting is not Default, so a Default choice leaves
                ' the printer's current duplex as it is.
                Printer.KillDoc()
                If Not PrinterOptions.Duplex = Duplex.Default Then Printer.Duplex = PrinterOptions.Duplex
                Printer.PrintAction = PrinterOptions.PrintAction
                ' PreviewMaximize runs on a separate thread while pages are built, and that thread
                ' is aborted once the loop below finishes or is cancelled.
                ThisThread = New Threading.Thread(AddressOf PreviewMaximize)
                ThisThread.Start()
                Printer.PrintAction = Drawing.Printing.PrintAction.PrintToPreview   'Allows the form which called the print function to continue asynchronously. Without Previewprint the preview dialog becomes modal to this form and this form can therefore not access the cursor
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then

                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                    ' The Do loop runs only once, because JustOneThread is set False at its end.
                    ' It exists so that each "Exit Do" on cancel skips the remaining steps and
                    ' EndDoc and goes straight to the ThisCancel reset.
                    Dim JustOneThread As Boolean = True
                    MaxSteps += 8
                    Do
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        ' The decrements sit inside the single pass, so each one is applied at
                        ' most once.
                        If FireResPeriod = 0 Then MaxSteps -= 1
                        If NoofPointloads = 0 Then MaxSteps -= 1
                        If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps -= 1
                        If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps -= 1
                        'The first page of summary, input data
                        PrintInputFmwk = False
                        ' Tells PrintingInputData to produce the composite slab input page rather
                        ' than the formwork one.
                        PrintInputComp = True
                        MessageformForm.lblSubMessage.Text = "Generating input data ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        MessageformForm.Refresh()
                        thisstep += 1
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        PrintingFormsReqd.PrintingInputData()
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        ' PrintOptionOK is checked again after the input page, and the design
                        ' results step runs only while it is still True.
                        If PrintOptionOK Then
                            MessageformForm.lblSubMessage.Text = "Generating composite slab design results ....."
                            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                            thisstep += 1
                            MessageformForm.Refresh()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                            CompositeCalculations.PrintCompResultsSummary()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                        End If
                        ' The footer with page numbers is added after all pages exist, then EndDoc
                        ' hands the finished document to the preview.
                        PrintingFormsReqd.PrintingFooterPageNo()
                        Printer.EndDoc()
                        JustOneThread = False
                    Loop While JustOneThread

                    ' Cleared here so a cancel from this run does not stop the next run at its
                    ' first check.
                    ThisCancel = False
                End If
                ThisThread.Abort()
            ElseIf PrinterOptions.PrintAction = PrintAction.PrintToPrinter Then
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                    ' Follows the same sequence as the preview path, but without the maximising
                    ' thread.
                    Printer.KillDoc()
                    If Not PrinterOptions.Duplex = Duplex.Default Then Printer.Duplex = PrinterOptions.Duplex
                    Printer.PrintAction = PrinterOptions.PrintAction
                    Dim JustOneThread As Boolean = True
                    MaxSteps += 8
                    Do
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        If FireResPeriod = 0 Then MaxSteps -= 1
                        If NoofPointloads = 0 Then MaxSteps -= 1
                        If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps -= 1
                        If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps -= 1
                        'The first page of summary, input data
                        PrintInputFmwk = False
                        PrintInputComp = True
                        MessageformForm.lblSubMessage.Text = "Generating input data ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        thisstep += 1
                        MessageformForm.Refresh()
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        PrintingFormsReqd.PrintingInputData()
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        If PrintOptionOK Then
                            MessageformForm.lblSubMessage.Text = "Generating composite slab design results ....."
                            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                            thisstep += 1
                            MessageformForm.Refresh()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                            CompositeCalculations.PrintCompResultsSummary()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                        End If
                        PrintingFormsReqd.PrintingFooterPageNo()
                        Printer.EndDoc()
                        JustOneThread = False
                    Loop While JustOneThread

                    ThisCancel = False
                End If
            ElseIf PrinterOptions.PrintAction = PrintAction.PrintToFile Then
                ' Cancel is hidden in file mode because this branch never checks ThisCancel.
                MessageformForm.BtnCancel.Visible = False
                PrintInputFmwk = False
                PrintInputComp = True
                MaxSteps += 8
                FirstTitle = True
                If FireResPeriod = 0 Then MaxSteps -= 1
                If NoofPointloads = 0 Then MaxSteps -= 1
                If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps -= 1
                If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps -= 1
                initializeprintdocument = False
                If Not pdoc Is Nothing Then
                    pdoc = Nothing
                End If
                Dim NewFolder As Boolean = False
                Dim NewPdoc As New System.Drawing.Printing.PrintDocument

                ' The new document is stored in the shared Common.pdoc, where the page and save
                ' handlers use it.
                Common.pdoc = NewPdoc
                PrintPageNoFile = 1
                InputDataComplete = False
                CompSummaryComplete = False
                PrintLineFile = 100
                ThisNewPage = False
                Dim CmpCurrentDir As String = System.Environment.CurrentDirectory
                Dim myfiledlg As New SaveFileDialog
                myfiledlg.Filter = "Results Image File | *.bmp"
                myfiledlg.Title = "Choose the folder and file name"
                ' OverwritePrompt is off because existing page files are detected and handled
                ' below, not by the dialog.
                myfiledlg.OverwritePrompt = False
                ThisFolderName = System.Environment.CurrentDirectory
                If My.Computer.FileSystem.DirectoryExists(ThisFolderName) = True Then
                    NewFolder = False
                    myfiledlg.InitialDirectory = System.Environment.CurrentDirectory
                    ' The suggested name is the project name with "CMI" appended, in the current
                    ' directory.
                    myfiledlg.FileName = ProjectName + "CMI"
                Else
                    NewFolder = True
                End If
                UserAction = myfiledlg.ShowDialog()
                ' DialogResult 2 is Cancel. The message form is closed, the document reference is
                ' dropped, the cursor is restored and the method returns without writing any
                ' files.
                If UserAction = 2 Then
                    InitializeMessageForm = False
                    If Not MessageformForm Is Nothing Then
                        MessageformForm.Close()     'dispose the message form
                        MessageformForm = Nothing
                    End If
                    If Not pdoc Is Nothing Then
                        pdoc = Nothing
                    End If
                    Me.Cursor = Cursors.Arrow      'Show normal cursor
                    Me.Refresh()
                    Exit Sub
                ElseIf UserAction = 1 Then
                    ' Splits the chosen path into a folder and a base name without the last four
                    ' characters. For example, C:\Jobs\SlabCMI.bmp gives the folder C:\Jobs, then
                    ' the name SlabCMI.bmp, then SlabCMI. A name that does not
                    ' end in a four-character extension loses other characters.
                    ThisFolderName = My.Computer.FileSystem.GetParentPath(myfiledlg.FileName)
                    MainFileName = System.IO.Path.GetFileName(myfiledlg.FileName)
                    MainFileName = Microsoft.VisualBasic.Left(MainFileName, Microsoft.VisualBasic.Len(MainFileName) - 4)
                End If
                ' PreviewPrintController renders pages in memory instead of sending them to a
                ' printer, which lets the EndPrint handler save them as images. Pages are
                ' landscape.
                pdoc.PrintController = New PreviewPrintController
                ppc = pdoc.PrintController
                pdoc.DefaultPageSettings.Landscape = True
                ' An empty folder name triggers a second save dialog, and ProjectPath is taken
                ' from the folder chosen there.
                If ThisFolderName = "" Then  ' If we are creating a new file
                    UserAction = myfiledlg.ShowDialog()
                    If UserAction = 2 Then
                        Exit Sub
                    End If
                    FileManagement.ProjectPath = My.Computer.FileSystem.GetParentPath(myfiledlg.FileName)
                Else    ' If the file already exists
                End If

                ' Stops if that second dialog was cancelled.
                If UserAction = 2 Then
                    Exit Sub
                End If
                FileManagement.ProjectPath = ThisFolderName
                If My.Computer.FileSystem.DirectoryExists(ThisFolderName) = False Then
                    NewFolder = True
                Else
                    If Not NewFolder Then
                        ' For an existing folder, the working directory is switched to it before
                        ' checking for earlier page files.
                        My.Computer.FileSystem.CurrentDirectory = ThisFolderName
                        Dim Folderfiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
                        Folderfiles = My.Computer.FileSystem.GetFiles(ThisFolderName)
                        If Folderfiles.Count > 0 Then 'The New folder is not empty
                            Dim ThisNewFileName As String = MainFileName & "Pg1.bmp"
                            Dim pgno, filecount, MaxPages As Integer
                            Dim FileExists As Boolean = False
                            pgno = 1
                            filecount = 0
                            MaxPages = 0
                            ' Looks for the names Pg1 to Pg40. MaxPages counts how many exist, not
                            ' the highest page number, so Pg1, Pg2 and Pg5 give MaxPages = 3.
                            For i = 1 To 40
                                If Microsoft.VisualBasic.FileIO.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & i & ".bmp") Then
                                    FileExists = True
                                    MaxPages += 1
                                End If
                            Next
                            If FileExists Then
                                Dim Someanswer As String = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)
                                ' MsgBox result 6 is Yes and 7 is No.
                                If Someanswer = 6 Then
                                    Dim pagecontinue As Boolean = True
                                    ' Walks upward from Pg1, deleting each file that exists, and
                                    ' stops at the first missing number once filecount has reached
                                    ' MaxPages. With Pg1, Pg2 and Pg5 it deletes 1 and 2, passes
                                    ' over 3 and 4, deletes 5, and stops at 6.
                                    Do While pagecontinue
                                        ThisNewFileName = ThisFolderName & "\" & MainFileName & "Pg" & pgno & ".bmp"
                                        If Microsoft.VisualBasic.FileIO.FileSystem.FileExists(ThisNewFileName) Then
                                            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(ThisNewFileName)
                                            pgno += 1
                                            filecount += 1
                                        Else
                                            pgno += 1
                                            If filecount >= MaxPages Then pagecontinue = False
                                        End If
                                    Loop
                                    FileManagement.ProjectPath = ThisFolderName
                                ElseIf Someanswer = 7 Then
                                    MsgBox("Files will be saved in a new folder")
                                    ' On No, output goes to a "New Folder" subfolder of the chosen
                                    ' folder, and the existing pages are kept.
                                    My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\" & "New Folder")
                                    FileManagement.ProjectPath = ThisFolderName & "\New Folder"
                                End If
                            End If
                        End If
                    End If
                End If

                PrintPageNoFile = 0
                ' CompSummaryComplete was set False earlier in this branch, so the generating loop
                ' below runs unless it has since become True.
                If CompSummaryComplete Then
                    PrintPageNoFile = 0
                    System.Environment.CurrentDirectory = CmpCurrentDir
                    If Not ppc Is Nothing Then
                        ppc = Nothing
                    End If
                    If Not pdoc Is Nothing Then 'Mem leak problem # 2
                        pdoc = Nothing
                        pdoc.Dispose()
                    End If
                    System.GC.Collect()
                    PrintPageNoFile = 0
                    FirstTitle = False      'Set true only when the Project title is being printed
                Else
                    ' Each pass builds a fresh PrintDocument, attaches pdoc_PrintPage and
                    ' SaveImage, prints, then detaches both handlers so a finished document keeps
                    ' no link to this form's handlers. The loop repeats until CompSummaryComplete
                    ' is True.
                    Do While CompSummaryComplete = False
                        If Not ppc Is Nothing Then
                            ppc = Nothing
                        End If
                        If Not pdoc Is Nothing Then
                            pdoc.Dispose()

                        End If
                        pdoc.Dispose()
                        System.GC.Collect()
                        Dim myprintdoc As New System.Drawing.Printing.PrintDocument

                        pdoc = myprintdoc
                        pdoc.Dispose()
                        pdoc.PrintController = New PreviewPrintController
                        ppc = pdoc.PrintController
                        pdoc.DefaultPageSettings.Landscape = True
                        AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                        AddHandler pdoc.EndPrint, AddressOf SaveImage
                        ' Print raises PrintPage for each page and then EndPrint, which runs
                        ' SaveImage on the rendered preview pages.
                        pdoc.Print()    'End print starts the event printend
                        ppc = Nothing
                        pdoc.Dispose()
                        RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                        RemoveHandler pdoc.EndPrint, AddressOf SaveImage
                    Loop
                End If
                PrintPageNoFile = 0
                ' Both completion flags are set True here, and the working directory is put back
                ' to the one in use before the save dialog.
                InputDataComplete = True
                CompSummaryComplete = True
                System.Environment.CurrentDirectory = CmpCurrentDir
                If Not ppc Is Nothing Then
                    ppc = Nothing
                End If
                If Not pdoc Is Nothing Then
                    pdoc = Nothing
                End If
                System.GC.Collect()
            End If
            Me.Cursor = Cursors.Arrow
            Application.DoEvents()
            ' Undoes the 1.2 widening from above before the form closes, in reverse order.
            MessageformForm.lblMessage.Width /= 1.2
            MessageformForm.lblSubMessage.Width /= 1.2
            MessageformForm.lblSubMessage2.Width /= 1.2
            MessageformForm.BtnCancel.Width /= 1.2
            MessageformForm.Panel1.Width /= 1.2
            MessageformForm.Width /= 1.2
            MessageformForm.Close() 'dispose the message form
        End If
        Me.Cursor = Cursors.Arrow
        Application.DoEvents()
        ' SummaryPrint is reset on this normal exit path and in errorhandler.
        SummaryPrint = False
        Exit Sub
' Reached through On Error from any step. It closes the progress form, restores the cursor,
' SummaryPrint and the starting directory, then decides how to report.
errorhandler:
        If Not MessageformForm Is Nothing Then
            MessageformForm.Close()     'dispose the message form
        End If
        Me.Cursor = Cursors.Arrow
        SummaryPrint = False
        System.Environment.CurrentDirectory = StartDir
        ' ErrorToString turns the error number into its message text. A "Cancel was selected."
        ' error ends quietly, and any other error is shown and followed by SaveProject so the
        ' project data is stored.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub


End Class
