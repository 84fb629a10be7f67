' Prints the span input data as a report from this form, and offers to save the project when the
' form closes. The print handler shows the print options dialog, then a widened progress message
' form, and branches on the chosen print action. Preview and printer runs call PrintingInputData
' and PrintingFooterPageNo and finish with Printer.EndDoc. A file run renders pages through a
' PrintDocument whose PrintPage and EndPrint events go to SpanInputCheck, saving numbered .bmp
' pages. Shared flags such as PrintOptionOK, InputOnly, InputDataComplete and PrintPageNoFile
' carry state between this code, the options dialog and those handlers.
Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

    Private Sub PrintInputDataAsReportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintInputDataAsReportToolStripMenuItem.Click
        ' Any runtime error jumps to PrintError at the end. There, an error whose message text is
        ' "Cancel was selected." ends quietly; any other error is shown and the project is saved.
        On Error GoTo PrintError
        InitializePrintOptions = False
        Dim PrintOptionForm As New PrintOptions
        Button2.Focus()

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the modal options dialog takes over.
        System.Windows.Forms.Application.DoEvents()

        CurrentForm = CurrentFormEnum.SpanInformation
        ' MaxSteps is the total in the "Step n of MaxSteps" label. It starts at 4 and drops by one
        ' for each of ConcDens(1) and ConcStrength(1) that is zero, so with both zero the first
        ' label reads "Step 1 of 2".
        MaxSteps = 4

        If ConcDens(1) = 0 Then
            MaxSteps = MaxSteps - 1
        End If

        If ConcStrength(1) = 0 Then
            MaxSteps = MaxSteps - 1
        End If
        thisstep = 1


        ' These are reset before the dialog. The file branch below sets InputOnly to True while it
        ' renders pages and back to False when it finishes.
        InputOnly = False
        PrintPageNo = 0
        ' The return value of ShowDialog is ignored. The choice comes back through PrintOptionOK
        ' and PrinterOptions, which are read after the dialog is disposed.
        PrintOptionForm.ShowDialog()
        PrintOptionForm.Dispose()

        If PrintOptionOK Then

            InitializeMessageForm = False
            ' Any earlier reference is dropped, so the form created next is the one this handler
            ' updates, resizes back and closes.
            If MessageformForm IsNot Nothing Then
                MessageformForm = Nothing
            End If

            Dim MessageformForm1 As New MessageForm
            MessageformForm = MessageformForm1
            MessageformForm.Cursor = Cursors.WaitCursor

            ' The message form and its labels are widened by 1.2 to fit the step text, and
            ' BtnCancel is right-aligned to the end of lblSubMessage. Before closing, the form,
            ' panel and labels are divided by 1.2 again, so any width changed here needs a match
            ' there.
            MessageformForm.Width = MessageformForm.Width * 1.2
            MessageformForm.Panel1.Width = MessageformForm.Panel1.Width * 1.2
            MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width * 1.2
            MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width * 1.2
            MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width * 1.2
            MessageformForm.BtnCancel.Width = MessageformForm.BtnCancel.Width * 1.2
            MessageformForm.BtnCancel.Left = MessageformForm.lblSubMessage.Left + MessageformForm.lblSubMessage.Width - MessageformForm.BtnCancel.Width

            MessageformForm.lblSubMessage2.Visible = True
            MessageformForm.BtnCancel.Visible = True
            MessageformForm.Height = MessageformForm.Panel1.Height

            Application.DoEvents()

            ' Centres the message form over this form. For a form at X 100 that is 800 wide and a
            ' message form 300 wide, X = 100 + 400 - 150 = 350; Y is worked out the same way from
            ' the heights.
            MessageformForm.Location = New Point(Location.X + Me.Width / 2 - MessageformForm.Width / 2, Location.Y + Me.Height / 2 - MessageformForm.Height / 2)
            MessageformForm.lblMessage.Text = "Please wait while report is prepared ...."

            MessageformForm.lblSubMessage.Visible = True
            MessageformForm.lblSubMessage.Text = "Generating input data ....."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            ' thisstep goes up after the label is written, so the next label reads one step
            ' higher.
            thisstep = thisstep + 1
            Application.DoEvents()

            MessageformForm.Show()
            Application.DoEvents()

            MessageformForm.Refresh()
            Application.DoEvents()
            MessageformForm.lblMessage.Visible = True
            Application.DoEvents()


            ' Duplex is copied only when the chosen option is not Default, so the printer keeps
            ' its own setting otherwise.
            If PrinterOptions.Duplex <> System.Drawing.Printing.Duplex.Default Then
                Printer.Duplex = PrinterOptions.Duplex
            End If
            Printer.PrintAction = PrinterOptions.PrintAction
            Cursor = Cursors.WaitCursor
            Refresh()
            System.Windows.Forms.Application.DoEvents()

            If PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview Then
                ' Common.PreviewMaximize runs on its own thread while the preview pages are
                ' produced, and that thread is aborted once EndDoc returns.
                Dim PrintAreaThread As New System.Threading.Thread(AddressOf Common.PreviewMaximize)
                PrintAreaThread.Start()

                Printer.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview
                PrintInputFmwk = True
                PrintInputComp = True
                PrintingInputData()
                ' In both the preview and printer branches, the footer page numbers are printed
                ' after the input data and before EndDoc.
                PrintingFooterPageNo()

                Printer.EndDoc()
                PrintAreaThread.Abort()

            ElseIf PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter Then
                PrintInputFmwk = True
                PrintInputComp = True

                PrintingInputData()
                PrintingFooterPageNo()

                Printer.EndDoc()
            ElseIf PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToFile Then
                ' The file branch sets the summary-complete flags and InputOnly before any page is
                ' rendered. It also clears PrintPageNoFile and starts PrintLineFile at 100, so
                ' rendering begins from a fresh page count.
                PrintInputFmwk = True
                PrintInputComp = True
                SummaryPrint = True
                FmwkSummaryComplete = True
                CompSummaryComplete = True

                InputOnly = True
                PrintPageNoFile = 0

                initializeprintdocument = False
                If pdoc IsNot Nothing Then
                    pdoc = Nothing
                End If

                Dim BlnSaveFile As Boolean = False
                ' A new PrintDocument replaces whatever pdoc held from an earlier run.
                Dim pdoc1 As New System.Drawing.Printing.PrintDocument
                pdoc = pdoc1

                PrintPageNoFile = 0
                InputDataComplete = False
                PrintLineFile = 100
                ThisNewPage = False

                Dim CurrentFolder As String = System.Environment.CurrentDirectory

                Dim CommonDialog1Save As New SaveFileDialog
                CommonDialog1Save.Filter = "Results Image File | *.bmp"
                CommonDialog1Save.Title = "Choose the folder and file name"
                ' OverwritePrompt is off because existing page files are checked and handled
                ' further down, as a numbered set rather than as the single name typed here.
                CommonDialog1Save.OverwritePrompt = False

                ThisFolderName = System.Environment.CurrentDirectory


                ' If the current directory exists, the dialog opens there with ProjectName & "Inp"
                ' as the suggested name. Otherwise BlnSaveFile is set to True, which later skips
                ' the scan for existing page files.
                If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                    BlnSaveFile = False
                    CommonDialog1Save.InitialDirectory = System.Environment.CurrentDirectory
                    CommonDialog1Save.FileName = ProjectName & "Inp"
                Else
                    BlnSaveFile = True
                End If
                UserAction = CommonDialog1Save.ShowDialog()

                ' Cancel closes the message form, drops pdoc, restores the cursor and returns
                ' without rendering anything.
                If UserAction = Windows.Forms.DialogResult.Cancel Then
                    InitializeMessageForm = False
                    If MessageformForm IsNot Nothing Then
                        MessageformForm.Close()
                        MessageformForm = Nothing
                    End If
                    If pdoc IsNot Nothing Then
                        pdoc = Nothing
                    End If
                    Cursor = Cursors.Arrow
                    Refresh()
                    Return

                ElseIf UserAction = Windows.Forms.DialogResult.OK Then
                    ThisFolderName = My.Computer.FileSystem.GetParentPath(CommonDialog1Save.FileName)
                    ' This takes the file name and strips its last four characters. For
                    ' "C:\Jobs\SlabInp.bmp", ThisFolderName is "C:\Jobs", MainFileName is
                    ' "SlabInp", and the pages are named SlabInpPg1.bmp, SlabInpPg2.bmp and so on.
                    MainFileName = System.IO.Path.GetFileName(CommonDialog1Save.FileName)
                    MainFileName = Microsoft.VisualBasic.Left(MainFileName, Len(MainFileName) - 4)
                End If

                ' A PreviewPrintController makes pdoc.Print render pages in memory instead of
                ' sending them to a printer; ppc keeps a typed reference to it.
                pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                ppc = CType(pdoc.PrintController, System.Drawing.Printing.PreviewPrintController)

                pdoc.DefaultPageSettings.Landscape = True

                ' If the first dialog gave no folder, the dialog is shown a second time, and
                ' Cancel there leaves the handler.
                If ThisFolderName = "" Then
                    UserAction = CommonDialog1Save.ShowDialog()
                    If UserAction = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    Else
                        ProjectPath = My.Computer.FileSystem.GetParentPath(CommonDialog1Save.FileName)

                    End If
                End If

                If UserAction = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                Else
                    ProjectPath = ThisFolderName
                    ' A folder that does not exist sets BlnSaveFile, which skips the scan for
                    ' existing pages.
                    If Not My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                        BlnSaveFile = True
                    Else
                        If BlnSaveFile = False Then
                            ' The working directory is moved to the chosen folder here and set
                            ' back to CurrentFolder after rendering.
                            My.Computer.FileSystem.CurrentDirectory = ThisFolderName
                            Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(ThisFolderName)

                            If files.Count > 0 Then

                                Dim FileName As String = MainFileName & "Pg1.bmp"
                                Dim SaveFileNumber As Integer = 1
                                Dim PageFiles As Integer = 0
                                Dim SaveFilesFound As Integer = 0
                                Dim FilesExist As Boolean = False
                                ' Page names Pg1 to Pg40 are checked in the chosen folder.
                                ' FilesExist is set if any is present, and SaveFilesFound counts
                                ' them. For MainFileName "SlabInp" with SlabInpPg1.bmp and
                                ' SlabInpPg3.bmp present, SaveFilesFound is 2.
                                For k As Integer = 1 To 40

                                    If FileIO.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & k & ".bmp") = True Then
                                        FilesExist = True
                                        SaveFilesFound = SaveFilesFound + 1
                                    End If
                                Next

                                If FilesExist Then
                                    ' Yes deletes the existing pages and keeps the chosen folder.
                                    ' No creates a "New Folder" subfolder under it and points
                                    ' ProjectPath there.
                                    Dim Msg As String = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)
                                    If Msg = vbYes Then

                                        'Overwrite
                                        Dim DeleteFile As Boolean = True
                                        ' Walks page numbers upward from 1, deleting each file
                                        ' that exists and skipping any gaps. The walk stops only
                                        ' when the number deleted reaches the count found above.
                                        While DeleteFile

                                            FileName = ThisFolderName & "\" & MainFileName & "Pg" & SaveFileNumber & ".bmp"
                                            If FileIO.FileSystem.FileExists(FileName) Then
                                                FileIO.FileSystem.DeleteFile(FileName)
                                                SaveFileNumber = SaveFileNumber + 1


                                                PageFiles = PageFiles + 1
                                            Else
                                                SaveFileNumber = SaveFileNumber + 1
                                                ' Stopping is tested only on a missing number. With
                                                ' pages 1 and 3 found, the loop deletes 1, passes 2,
                                                ' deletes 3, and stops at 4, where PageFiles equals
                                                ' 2.
                                                If PageFiles >= SaveFilesFound Then

                                                    DeleteFile = False
                                                End If
                                            End If
                                        End While
                                        ProjectPath = ThisFolderName
                                    ElseIf Msg = vbNo Then

                                        MsgBox("Files will be saved in a new folder")
                                        My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\" & "New Folder")
                                        ProjectPath = ThisFolderName & "\" & "New Folder"

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If


                PrintPageNoFile = 0

                ' InputDataComplete was set False above and nothing in between changes it, so the
                ' rendering loop below is the branch that runs.
                If InputDataComplete Then
                    System.Environment.CurrentDirectory = (CurrentFolder)

                    If ppc IsNot Nothing Then
                        ppc = Nothing
                    End If
                    If pdoc IsNot Nothing Then
                        pdoc = Nothing
                        pdoc.Dispose()
                    End If
                    System.GC.Collect()
                    PrintPageNoFile = 0
                Else
                    ' Each pass builds a new PrintDocument with a PreviewPrintController in
                    ' landscape, attaches the SpanInputCheck handlers, prints, then detaches them.
                    ' Nothing in this loop sets InputDataComplete, so ending the loop depends on
                    ' those handlers.
                    While InputDataComplete = False

                        If ppc IsNot Nothing Then
                            ppc = Nothing
                        End If
                        If pdoc IsNot Nothing Then
                            pdoc.Dispose()
                        End If

                        pdoc.Dispose()
                        System.GC.Collect()

                        Dim pdoc2 As New System.Drawing.Printing.PrintDocument

                        pdoc = pdoc2
                        pdoc2.Dispose()

                        pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                        ppc = CType(pdoc.PrintController, System.Drawing.Printing.PreviewPrintController)

                        pdoc.DefaultPageSettings.Landscape = True
                        ' The handlers are attached just before Print and removed just after, so
                        ' each pass's document raises PrintPage and EndPrint to one handler pair.
                        AddHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
                        AddHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage
                        pdoc.Print()

                        ppc = Nothing
                        pdoc.Dispose()
                        RemoveHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
                        RemoveHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage

                    End While
                End If
                ' After rendering, the page counter and InputOnly are reset and InputDataComplete
                ' is left True. The working directory goes back to where it was before the save
                ' dialog.
                PrintPageNoFile = 0
                InputDataComplete = True
                InputOnly = False

                System.Environment.CurrentDirectory = (CurrentFolder)
                If ppc IsNot Nothing Then
                    ppc = Nothing
                End If
                pdoc.Dispose()

            End If
            ' These divisions undo the 1.2 widening applied when the message form was set up.
            MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width / 1.2
            MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width / 1.2
            MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width / 1.2
            MessageformForm.Panel1.Width = MessageformForm.Panel1.Width / 1.2
            MessageformForm.Width = MessageformForm.Width / 1.2

            MessageformForm.Close()
            Cursor = Cursors.Arrow
            Application.DoEvents()

        End If

        Exit Sub

PrintError:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' The save prompt appears only when at least one span exists and both ExitProgram and
    ''' PrintSpanInfo are zero. Yes saves, No lets the form close, and Cancel keeps the form open.
    ''' </summary>
    Private Sub SpanInformation_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo SpanInfocls
        If NoofSpans > 0 And ExitProgram = 0 And PrintSpanInfo = 0 Then
            Msg = MsgBox("Do you want to save the project?", MsgBoxStyle.YesNoCancel, "Obsatra JalroLia® Slab Designer™")

            ' Msg holds the MsgBox result as text, so it is compared with the string form of vbYes
            ' and vbCancel.
            If Msg = CStr(vbYes) Then
                CommonDialog1Open.Title = "Saving a Obsatra JalroLia® Slab Design Project"
                lblSave.Visible = True
                Me.Refresh()

                Cancelled = 0
                SaveProject()

                lblSave.Visible = False
                ' A cancelled or failed save keeps the form open, as Exit does.
                If Cancelled = 1 Or ProjectSaved = 0 Then e.Cancel = True
                ExitProgram = 1
            ElseIf Msg = CStr(vbCancel) Then
                e.Cancel = True
                Me.Refresh()
            Else
                ExitProgram = 1
            End If

        End If
        ' ExitProgram is reset to 0 on every path that reaches here, whether the close went ahead
        ' or was cancelled.
        ExitProgram = 0

        Exit Sub
SpanInfocls:
        ' As in the print handler, only the message text "Cancel was selected." ends quietly; any
        ' other error is shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Class
