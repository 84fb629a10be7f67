' Builds a formwork design summary (the input data followed by the results summary) and sends it
' to print preview, to a printer or to numbered bitmap files, depending on what the user picks in
' a print options dialog. The work is done through class-level flags and counters (SummaryPrint,
' FirstTitle, PrintInputFmwk, page numbers, step counts). These are set here before
' PrintingInputData, PrintFmwkResultsSummary and PrintingFooterPageNo are called, because those
' routines read them. A message form shows step-by-step progress; it is widened by 20% for the run
' and narrowed again at the end. Runtime errors jump to one handler, which restores the cursor,
' the current directory and the forms, and then either exits quietly on a cancel or reports the
' error and saves the project.
Imports System.Drawing.Printing
Imports System.IO
Partial Public Class FormworkAnalOutput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler for the tool-summary menu item. It runs the whole print job on the UI thread
    ''' and keeps the window responsive with repeated DoEvents calls.
    ''' </summary>
    Private Sub toolsummaryinput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolSummaryInput.Click
        Dim ProgressPercent As Single
        ' Every runtime error below jumps to the cancel label, including the one whose text marks
        ' a user cancel.
        On Error GoTo cancel

        InitializePrintOptions = False
        Dim PrintingOptionsForm As New PrintOptions
        Dim thisrow As Integer
        Dim unplacedcolno As Integer
        Dim Draw1 As System.Threading.Thread = Nothing
        Dim thisdirectory As String = Nothing
        ' The wait cursor is set and DoEvents is pumped so the cursor change appears before the
        ' modal options dialog blocks.
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        ' Shared state read by the printing routines is reset here so nothing carries over from an
        ' earlier print: the page count restarts at 0, the first page gets a title, and the run is
        ' marked as a summary rather than an audit or input-only print.
        PrintPageNo = 0
        FirstTitle = True
        SummaryPrint = True
        FmwkAuditPrint = False
        InputOnly = False
        CompSummaryComplete = True
        ' Execution waits here until the dialog closes; PrintOptionOK and PrinterOptions are read
        ' afterwards to choose what happens.
        PrintingOptionsForm.ShowDialog()

        If PrintOptionOK = True Then
            InitializeMessageForm = False
            ' Any earlier message form reference is dropped, and a new instance is created and
            ' stored in the shared field.
            If MessageformForm Is Nothing Then
            Else
                MessageformForm = Nothing
            End If
            Dim MessageFormFormObject As New MessageForm
            MessageformForm = MessageFormFormObject
            MessageformForm.Cursor = Cursors.WaitCursor
            ' The form and its panel, labels and Cancel button are all widened by a factor of 1.2
            ' so longer status text fits. The same controls are divided by 1.2 after the job, so
            ' for example 300 becomes 360 and then 300 again.
            MessageformForm.Width = CInt(MessageformForm.Width * 1.2)
            MessageformForm.Panel1.Width = CInt(MessageformForm.Panel1.Width * 1.2)
            MessageformForm.lblMessage.Width = CInt(MessageformForm.lblMessage.Width * 1.2)
            MessageformForm.lblSubMessage.Width = CInt(MessageformForm.lblSubMessage.Width * 1.2)
            MessageformForm.lblSubMessage2.Width = CInt(MessageformForm.lblSubMessage2.Width * 1.2)
            MessageformForm.BtnCancel.Width = CInt(MessageformForm.BtnCancel.Width * 1.2)
            ' Puts the Cancel button's right edge level with the sub-message label's right edge.
            ' For example, with the label at left 10 and width 240 and a button 90 wide, the
            ' button's left becomes 160.
            MessageformForm.BtnCancel.Left = CInt(MessageformForm.lblSubMessage.Left + MessageformForm.lblSubMessage.Width - MessageformForm.BtnCancel.Width)
            MessageformForm.lblSubMessage2.Visible = True
            MessageformForm.BtnCancel.Visible = True
            MessageformForm.Height = MessageformForm.Panel1.Height

            System.Windows.Forms.Application.DoEvents()
            Dim NewRectangle As New Object
            ' Centres the message form over this form. For example, with this form at X 100 and
            ' width 800 and the message form 360 wide, X becomes 100 + 400 - 180 = 320.
            MessageformForm.Location() = New Point(Me.Location.X + Me.Width / 2 - MessageformForm.Width / 2, Me.Location.Y + Me.Height / 2 - MessageformForm.Height / 2)
            MessageformForm.lblMessage.Text = "Please wait while design summary is prepared ...."
            MessageformForm.lblSubMessage.Visible = True
            MessageformForm.lblSubMessage.Text = "Generating input data ....."
            MessageformForm.lblSubMessage2.Text = "Please wait ...."
            System.Windows.Forms.Application.DoEvents()
            MessageformForm.Show()
            System.Windows.Forms.Application.DoEvents()
            MessageformForm.Refresh()
            System.Windows.Forms.Application.DoEvents()
            MessageformForm.lblMessage.Visible = True
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            System.Windows.Forms.Application.DoEvents()
            ' The progress counter starts at step 1 of 5, and each branch adds NoofBlocks to the
            ' total. With NoofBlocks = 3 the first label reads "Step 1 of 8".
            thisstep = 1
            MaxSteps = 5
            MsgStatus = ""
            ' Preview branch: any earlier document is discarded, the chosen duplex mode is applied
            ' unless it is Default, and the output goes to the preview.
            If PrinterOptions.PrintAction = Drawing.Printing.PrintAction.PrintToPreview Then
                Printer.KillDoc()
                If PrinterOptions.Duplex <> Duplex.Default Then
                    Printer.Duplex = CType(PrinterOptions.Duplex, Drawing.Printing.Duplex)
                End If
                Printer.PrintAction = PrinterOptions.PrintAction
                ' PreviewMaximize runs on a separate thread while the document is built. It is
                ' aborted once the document ends, or in the error handler if an error occurs
                ' first.
                Draw1 = New System.Threading.Thread(AddressOf PreviewMaximize)
                Draw1.Start()
                Printer.PrintAction = PrintAction.PrintToPreview
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                    Dim MorePages As Boolean = True
                    ' The loop body runs once, because MorePages is set to False at its end. It
                    ' exists so that Exit Do can leave the sequence at any cancel checkpoint.
                    Do
                        ' DoEvents lets a click on the message form's Cancel button be handled;
                        ' the ThisCancel checks that follow each pump pick up that click.
                        System.Windows.Forms.Application.DoEvents()
                        If ThisCancel Then Exit Do

                        MaxSteps = MaxSteps + NoofBlocks
                        ' These flags tell PrintingInputData which input set to print for this
                        ' form.
                        PrintInputFmwk = True
                        PrintInputComp = False


                        MessageformForm.lblSubMessage.Text = "Generating input data ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
                        MessageformForm.Refresh()
                        thisstep = thisstep + 1
                        System.Windows.Forms.Application.DoEvents()
                        If ThisCancel Then Exit Do

                        PrintingInputData()
                        System.Windows.Forms.Application.DoEvents()
                        If ThisCancel Then Exit Do

                        ' PrintOptionOK is checked again after PrintingInputData, so the results
                        ' summary is added only if the flag is still True at that point.
                        If PrintOptionOK Then
                            MessageformForm.lblSubMessage.Text = "Generating formwork design data ....."
                            MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
                            thisstep = thisstep + 1
                            MessageformForm.Refresh()
                            System.Windows.Forms.Application.DoEvents()
                            If ThisCancel Then Exit Do

                            PrintFmwkResultsSummary()
                            System.Windows.Forms.Application.DoEvents()
                            If ThisCancel Then Exit Do
                        End If

                        ' The footer and page number are written before EndDoc closes the
                        ' document, so the last page gets them too.
                        PrintingFooterPageNo()
                        Printer.EndDoc()

                        MorePages = False
                    Loop While MorePages
                    ' ThisCancel is cleared so the next print run does not stop at its first
                    ' check.
                    ThisCancel = False

                End If
                If CurrentForm = CurrentFormEnum.CompositeSlabDesign Then

                End If
                ' The document is finished, so the thread started for the preview is no longer
                ' needed.
                Draw1.Abort()
            ElseIf PrinterOptions.PrintAction = Drawing.Printing.PrintAction.PrintToPrinter Then
                ' Printer branch: the same input-then-summary sequence as the preview, but with no
                ' DoEvents or ThisCancel checks, so a Cancel click is not acted on while it runs.
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                    Printer.KillDoc()
                    If PrinterOptions.Duplex <> Duplex.Default Then
                        Printer.Duplex = CType(PrinterOptions.Duplex, Drawing.Printing.Duplex)
                    End If
                    Printer.PrintAction = PrinterOptions.PrintAction

                    MaxSteps = MaxSteps + NoofBlocks
                    PrintInputFmwk = True
                    PrintInputComp = False
                    MessageformForm.lblSubMessage.Text = "Generating input data ....."
                    MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
                    MessageformForm.Refresh()
                    thisstep = thisstep + 1
                    MessageformForm.Refresh()
                    PrintingInputData()
                    If PrintOptionOK Then
                        MessageformForm.lblSubMessage.Text = "Generating formwork design data ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
                        thisstep = thisstep + 1
                        MessageformForm.Refresh()
                        PrintFmwkResultsSummary()
                    End If

                    PrintingFooterPageNo()
                    Printer.EndDoc()
                End If
                If CurrentForm = CurrentFormEnum.CompositeSlabDesign Then

                End If

            ElseIf PrinterOptions.PrintAction = Drawing.Printing.PrintAction.PrintToFile Then
                ' File branch: pages are rendered in memory and saved as bitmap files. The Cancel
                ' button is hidden because this path has no cancel checks.
                PrintPageNoFile = 0
                FirstTitle = True
                MessageformForm.BtnCancel.Visible = False

                Dim unplacedin As Single
                PrintInputFmwk = True
                PrintInputComp = False
                MaxSteps = MaxSteps + NoofBlocks
                initializeprintdocument = False
                ' A fresh PrintDocument replaces any earlier one held in the shared field.
                If pdoc Is Nothing Then
                Else
                    pdoc = Nothing
                End If
                Dim diffpaths As Boolean = False
                Dim pdoc2 As New System.Drawing.Printing.PrintDocument
                pdoc = pdoc2
                PrintPageNoFile = 0
                ' Both completion flags start False. The render loop below keeps running until
                ' FmwkSummaryComplete turns True.
                InputDataComplete = False
                FmwkSummaryComplete = False
                PrintLineFile = 100
                ThisNewPage = False
                ' The current directory is saved here because the code below changes it. It is
                ' restored at the end and in the error handler.
                thisdirectory = System.Environment.CurrentDirectory
                Dim savefiledlg As New SaveFileDialog
                savefiledlg.Filter = "Results Image File | *.bmp"
                savefiledlg.Title = "Choose the folder and file name"
                ' Overwriting is handled below for the whole set of numbered page files, so the
                ' dialog's own prompt for the single chosen name is turned off.
                savefiledlg.OverwritePrompt = False
                ThisFolderName = System.Environment.CurrentDirectory
                ' When the current directory exists, the dialog opens there with a default name of
                ' ProjectName followed by "FWI".
                If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                    diffpaths = False
                    savefiledlg.InitialDirectory = System.Environment.CurrentDirectory
                    savefiledlg.FileName = ProjectName & "FWI"
                Else
                    diffpaths = True
                End If

                UserAction = savefiledlg.ShowDialog()

                ' If the dialog is cancelled, the message form, document, cursor and dialogs are
                ' cleaned up and the method returns without printing.
                If UserAction = Windows.Forms.DialogResult.Cancel Then
                    InitializeMessageForm = False
                    If MessageformForm Is Nothing Then
                    Else
                        MessageformForm.Close()
                        MessageformForm = Nothing
                    End If
                    If pdoc Is Nothing Then
                    Else
                        pdoc = Nothing
                    End If
                    Me.Cursor = Cursors.Arrow
                    Me.Refresh()
                    savefiledlg.Dispose()
                    SummaryPrint = False
                    PrintingOptionsForm.Dispose()
                    Exit Sub
                End If

                If UserAction = Windows.Forms.DialogResult.OK Then
                    ' Splits the chosen path into folder and base name, dropping a four-character
                    ' extension. For example, "C:\Jobs\SlabFWI.bmp" gives folder "C:\Jobs" and
                    ' name "SlabFWI.bmp", which is trimmed to "SlabFWI".
                    ThisFolderName = My.Computer.FileSystem.GetParentPath(savefiledlg.FileName)
                    MainFileName = System.IO.Path.GetFileName(savefiledlg.FileName)
                    MainFileName = Strings.Left(MainFileName, Len(MainFileName) - 4)
                End If


                ' PreviewPrintController renders pages into in-memory images instead of sending
                ' them to a printer, so the pages can be written out as files.
                pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                ppc = pdoc.PrintController
                pdoc.DefaultPageSettings.Landscape = True

                ' An empty folder name makes the user choose a location again.
                If ThisFolderName = "" Then
                    UserAction = savefiledlg.ShowDialog()
                    If UserAction = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    ProjectPath = My.Computer.FileSystem.GetParentPath(savefiledlg.FileName)
                ElseIf diffpaths Then

                End If
                If UserAction = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                ProjectPath = ThisFolderName
                If Not My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                    diffpaths = True
                Else
                    If Not diffpaths Then
                        ' The chosen folder becomes the current directory while the files are
                        ' written.
                        My.Computer.FileSystem.CurrentDirectory() = ThisFolderName
                        Dim collection As Collections.ObjectModel.ReadOnlyCollection(Of String)
                        collection = My.Computer.FileSystem.GetFiles(ThisFolderName)
                        ' Only a folder that already holds files is scanned for page files that
                        ' would clash.
                        If collection.Count > 0 Then
                            Dim filename As String
                            filename = MainFileName & "Pg1.bmp"
                            Dim thispagenumber As Integer = 1
                            Dim filecounter As Integer = 0
                            Dim totalnumberoffiles As Integer = 0
                            Dim FilesExist As Boolean = False
                            Dim filenumber As Integer
                            ' Pages 1 to 40 are checked for names such as "SlabFWIPg3.bmp", built
                            ' as MainFileName, then "Pg", the page number and ".bmp".
                            For filenumber = 1 To 40
                                If My.Computer.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & CStr(filenumber) & ".bmp") Then
                                    FilesExist = True
                                    totalnumberoffiles = totalnumberoffiles + 1
                                End If
                            Next
                            If FilesExist Then
                                Dim msg As String
                                ' Yes deletes the old page files. No leaves them in place and
                                ' redirects output to a "New Folder" subfolder.
                                msg = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)
                                If msg = vbYes Then
                                    Dim morefiles As Boolean = True
                                    ' Walks page numbers upward from 1, deleting every existing
                                    ' page file. It stops only when the number deleted reaches the
                                    ' count found for pages 1 to 40, so gaps in the numbering are
                                    ' stepped over.
                                    While morefiles
                                        ' For example, if pages 1, 2 and 4 exist, the total is 3.
                                        ' Pages 1 and 2 are deleted, 3 is skipped, and 4 is
                                        ' deleted; at page 5 the counter has reached 3 and the
                                        ' loop stops.
                                        filename = ThisFolderName & "\" & MainFileName & "Pg" & CStr(thispagenumber) & ".bmp"
                                        If My.Computer.FileSystem.FileExists(filename) Then
                                            My.Computer.FileSystem.DeleteFile(filename)
                                            thispagenumber = thispagenumber + 1
                                            filecounter = filecounter + 1
                                        Else
                                            thispagenumber = thispagenumber + 1
                                            If filecounter >= totalnumberoffiles Then
                                                morefiles = False
                                            End If

                                        End If
                                    End While
                                    ProjectPath = ThisFolderName
                                ElseIf msg = vbNo Then
                                    MsgBox("Files will be saved in a new folder", MsgBoxStyle.OkOnly)
                                    ' My.Computer.FileSystem.CreateDirectory does not fail when
                                    ' the folder already exists.
                                    My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\" & "New Folder")
                                    ProjectPath = ThisFolderName & "\" & "New Folder"
                                End If

                            End If

                        End If
                    End If
                End If
                PrintPageNoFile = 0
                ' FmwkSummaryComplete was set to False when the document was created, so the
                ' render loop in the Else part runs.
                If FmwkSummaryComplete Then
                    System.Environment.CurrentDirectory = thisdirectory
                    If ppc Is Nothing Then
                    Else
                        ppc = Nothing
                    End If
                    If pdoc Is Nothing Then
                    Else
                        pdoc = Nothing
                        pdoc.Dispose()
                    End If

                    GC.Collect()
                    PrintPageNoFile = 0
                    FirstTitle = False

                Else
                    ' Whole print passes repeat until FmwkSummaryComplete becomes True. Nothing in
                    ' the loop body sets that flag, so ending the loop depends on the handlers
                    ' attached below.
                    While FmwkSummaryComplete = False
                        If ppc Is Nothing Then
                        Else
                            ppc = Nothing
                        End If
                        If pdoc Is Nothing Then
                        Else
                            pdoc.Dispose()
                        End If
                        pdoc.Dispose()
                        GC.Collect()
                        ' Each pass builds a new PrintDocument in landscape with a preview
                        ' controller, so every pass renders the pages as images.
                        Dim pdoc1 = New System.Drawing.Printing.PrintDocument
                        pdoc = pdoc1
                        pdoc1.Dispose()
                        pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                        ppc = pdoc.PrintController
                        pdoc.DefaultPageSettings.Landscape = True
                        Dim NewDoc As Boolean = True
                        ' The handlers are attached before Print and removed after it, so each
                        ' pass has exactly one PrintPage and one EndPrint subscription and no
                        ' handler runs twice.
                        AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                        AddHandler pdoc.EndPrint, AddressOf SaveImage

                        ' Print raises PrintPage once per page and EndPrint after the last page,
                        ' all before it returns.
                        pdoc.Print()

                        ppc = Nothing
                        pdoc.Dispose()
                        RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                        RemoveHandler pdoc.EndPrint, AddressOf SaveImage

                    End While
                End If
                ' Page count and completion flags are reset and the original current directory is
                ' restored, so later prints start from a known state.
                PrintPageNoFile = 0
                InputDataComplete = True
                FmwkSummaryComplete = True
                System.Environment.CurrentDirectory = thisdirectory
                If ppc Is Nothing Then
                Else
                    ppc = Nothing
                End If
                pdoc.Dispose()

            End If

            Me.Cursor = Cursors.Arrow
            System.Windows.Forms.Application.DoEvents()
            ' Undoes the 20% widening applied when the message form was created, before the form
            ' closes.
            MessageformForm.lblMessage.Width = CInt(MessageformForm.lblMessage.Width / 1.2)
            MessageformForm.lblSubMessage.Width = CInt(MessageformForm.lblSubMessage.Width / 1.2)
            MessageformForm.lblSubMessage2.Width = CInt(MessageformForm.lblSubMessage2.Width / 1.2)
            MessageformForm.Panel1.Width = CInt(MessageformForm.Panel1.Width / 1.2)
            MessageformForm.Width = CInt(MessageformForm.Width / 1.2)
            MessageformForm.Close()
        End If

        ' This is the common exit for every path that does not return early: the cursor is reset,
        ' summary mode is cleared and the options dialog is disposed.
        Me.Cursor = Cursors.Arrow
        System.Windows.Forms.Application.DoEvents()
        SummaryPrint = False
        PrintingOptionsForm.Dispose()
        Exit Sub
cancel:
        Me.Cursor = Cursors.Arrow
        ' The error handler undoes only what was set up before the error: it aborts the preview
        ' thread if one started, restores the directory if it was saved, and closes the forms.
        If Draw1 IsNot Nothing Then Draw1.Abort()
        If thisdirectory IsNot Nothing Then System.Environment.CurrentDirectory = thisdirectory
        If MessageformForm IsNot Nothing Then MessageformForm.Close()
        If PrintingOptionsForm IsNot Nothing Then PrintingOptionsForm.Dispose()
        ' An error whose text is the cancel message is treated as a deliberate stop, and the
        ' method exits without a report.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        ' Any other error is shown to the user, and then SaveProject is called so the current
        ' project data is written out.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
        SaveProject()
    End Sub
End Class
