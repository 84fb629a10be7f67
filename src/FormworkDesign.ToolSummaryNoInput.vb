' Produces the formwork design summary when the ToolSummaryNoInput item is clicked, once the
' PrintOptions dialog has set PrintOptionOK and PrinterOptions. A widened MessageForm shows
' step-by-step progress while PrintingInputData, PrintFmwkResultsSummary and PrintingFooterPageNo
' write to the form's Printer object for preview or printing. For output to file, a PrintDocument
' with a PreviewPrintController is printed repeatedly with the pdoc_PrintPage and SaveImage
' handlers attached, after the user has picked a base .bmp name and any existing page images with
' that name have been checked for overwrite. Form-level flags and page counters are set before
' these routines run and are reset afterwards.
Imports VB = Microsoft.VisualBasic

Imports System.Drawing
Imports System.IO
Imports System.Drawing.Printing
Imports System.Threading

Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class FormworkDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread and calls Application.DoEvents between steps, which lets queued UI
    ''' events be handled while work is in progress, such as a click on the progress form's Cancel
    ''' button; ThisCancel is polled after each step in the preview branch.
    ''' </summary>
    Private Sub toolsummarynoinput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSummaryNoInput.Click

        ' Any runtime error jumps to Errhand, which stops the preview thread, closes the progress
        ' form and restores the working directory; it then reports the error and saves the project
        ' unless the error text is the cancel message.
        On Error GoTo Errhand
        ' Declared before any code that can fail, so Errhand can test it for Nothing and abort it
        ' only if it was created.
        Dim previewThread As Thread = Nothing
        ' Captured up front because the file branch changes the working directory; both the normal
        ' path and Errhand restore it from this value.
        Dim Current_Directory As String = Environment.CurrentDirectory

        InitializePrintOptions = False
        Dim frmP As New PrintOptions
        ' DoEvents lets the wait cursor paint before the modal options dialog opens.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        PrintPageNo = 0

        ' These flags are set before the PrintOptions dialog opens so they are already in place
        ' for it and for the print routines; SummaryPrint is cleared again at the end of the
        ' normal path.
        FirstTitle = True
        SummaryPrint = True
        FmwkAuditPrint = False
        InputOnly = False
        CompSummaryComplete = True
        ' ShowDialog blocks until the options form closes; the outcome is read from PrintOptionOK,
        ' not from the dialog result.
        frmP.ShowDialog()

        If PrintOptionOK = True Then

            InitializeMessageForm = False
            ' Drops any earlier progress-form reference so a fresh instance is built for this run.
            If MessageformForm IsNot Nothing Then
                MessageformForm = Nothing
            End If

            Dim MSG As New MessageForm          'declare a new instance of the form class

            MessageformForm = MSG               'Set any menu object to this instance ofthe class
            MessageformForm.Cursor = Cursors.WaitCursor
            MessageformForm.lblSubMessage2.Visible = True
            MessageformForm.BtnCancel.Visible = True
            ' Widens the form and its controls by a fifth; the divisions by 1.2 near the end undo
            ' this, for example a 300-pixel label becomes 360 and then 300 again.
            MessageformForm.Width = MessageformForm.Width * 1.2
            MessageformForm.Panel1.Width = MessageformForm.Panel1.Width * 1.2
            MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width * 1.2
            MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width * 1.2
            MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width * 1.2
            MessageformForm.BtnCancel.Width = MessageformForm.BtnCancel.Width * 1.2
            ' Right-aligns the Cancel button with the right edge of lblSubMessage after both have
            ' been widened.
            MessageformForm.BtnCancel.Left = MessageformForm.lblSubMessage.Left + MessageformForm.lblSubMessage.Width - MessageformForm.BtnCancel.Width
            ' Sets the form height to the panel height.
            MessageformForm.Height = MessageformForm.Panel1.Height
            Application.DoEvents()

            ' Save old printer
            Dim oldPrinter As Object = New Object()

            'Call the class designer to the center pf attention
            MessageformForm.Location = New Point((Me.Location.X + (Me.Width / 2)) - (MessageformForm.Width / 2), (Me.Location.Y + (Me.Height / 2)) - (MessageformForm.Height / 2))

            'Provide some information
            MessageformForm.lblMessage.Text = "Please wait while design summary is prepared ...."
            MessageformForm.lblSubMessage.Visible = True
            MessageformForm.lblSubMessage.Text = "Generating input data ....."
            MessageformForm.lblSubMessage2.Text = "Please wait ....."
            Application.DoEvents()

            ' Show the MessageForm form
            MessageformForm.Show()
            ' The DoEvents and Refresh calls make the non-modal progress form paint before the
            ' long-running work below keeps the UI thread busy.
            Application.DoEvents()
            MessageformForm.Refresh()
            Application.DoEvents()
            MessageformForm.lblMessage.Visible = True
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Application.DoEvents()

            'Progrssive Message
            thisstep = 1
            ' The total starts at 4 and each branch adds NoofBlocks before its first message; for
            ' example, with 3 blocks the preview shows "Step 1 of 7" and then "Step 2 of 7".
            MaxSteps = 4
            MsgStatus = ""

            ' PrintAction 1 is treated as preview, 2 as printer and PrintAction.PrintToFile as
            ' image files; any other value goes straight to closing the progress form.
            If PrinterOptions.PrintAction = 1 Then      ' Print to preview
                'The following code segment is necessary to clear the printer buffer before commencing with the print to preview
                Printer.KillDoc()
                ' Duplex is copied to the Printer only when a non-default setting was chosen.
                If PrinterOptions.Duplex <> Duplex.Default Then Printer.Duplex = PrinterOptions.Duplex
                Printer.PrintAction = PrinterOptions.PrintAction

                ' PreviewMaximize runs on its own thread while this thread generates the pages;
                ' the thread is aborted after generation ends, or in Errhand.
                previewThread = New Thread(New ThreadStart(AddressOf PreviewMaximize))
                previewThread.Start()
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                    Dim thisCompleted As Boolean = True

                    ' The body runs once, because thisCompleted is cleared at its end; it is a
                    ' loop so that each Exit Do can abandon the remaining steps, including EndDoc,
                    ' when ThisCancel is set.
                    Do
                        Application.DoEvents()
                        If ThisCancel = True Then Exit Do

                        MaxSteps = MaxSteps + NoofBlocks

                        ' Both input-section flags are cleared before PrintingInputData is called.
                        PrintInputFmwk = False
                        PrintInputComp = False

                        MessageformForm.lblSubMessage.Text = "Generating input data ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

                        MessageformForm.Refresh()
                        Application.DoEvents()

                        If ThisCancel = True Then Exit Do
                        thisstep = thisstep + 1

                        ' Writes the input data section; PrintOptionOK is read again afterwards
                        ' before the results section is added.
                        Call PrintingInputData()

                        Application.DoEvents()
                        If ThisCancel = True Then Exit Do

                        If PrintOptionOK = True Then
                            MessageformForm.lblSubMessage.Text = "Generating formwork design results ....."
                            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                            thisstep = thisstep + 1

                            MessageformForm.Refresh()
                            Application.DoEvents()
                            If ThisCancel = True Then Exit Do
                            'Print the formwork design results section
                            PrintFmwkResultsSummary()
                            Application.DoEvents()

                            If ThisCancel = True Then Exit Do
                        End If

                        ' The footer and page number are written after both sections, then EndDoc
                        ' completes the document.
                        PrintingFooterPageNo()
                        Application.DoEvents()
                        If ThisCancel = True Then Exit Do

                        Printer.EndDoc()
                        thisCompleted = False
                    Loop While thisCompleted
                    ' ThisCancel is reset after the loop so that a cancelled run does not make the
                    ' next run stop at its first check.
                    ThisCancel = False
                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                End If
                previewThread.Abort()
            ElseIf PrinterOptions.PrintAction = 2 Then 'Print to printer
                ' Repeats the preview steps without the cancel checks, the DoEvents calls or the
                ' preview thread, so once started it runs through to EndDoc.
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                    'The following code segment is necessary to clear the printer buffer before commencing with the print to preview
                    Printer.KillDoc()
                    If PrinterOptions.Duplex <> Duplex.Default Then
                        Printer.Duplex = PrinterOptions.Duplex
                    End If

                    Printer.PrintAction = PrinterOptions.PrintAction

                    MaxSteps = MaxSteps + NoofBlocks

                    PrintInputFmwk = False
                    PrintInputComp = False

                    MessageformForm.lblSubMessage.Text = "Generating input data ....."
                    MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                    thisstep = thisstep + 1

                    MessageformForm.Refresh()
                    Call PrintingInputData()

                    If PrintOptionOK = True Then
                        MessageformForm.lblSubMessage.Text = "Generating formwork design results ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        thisstep = thisstep + 1

                        MessageformForm.Refresh()
                        'Print the formwork design results section
                        PrintFmwkResultsSummary()
                    End If

                    PrintingFooterPageNo()
                    Printer.EndDoc()
                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                End If

            ElseIf PrinterOptions.PrintAction = PrintAction.PrintToFile Then      ' Send to file
                ' File page numbering restarts at zero and FirstTitle is set again for the new
                ' output.
                PrintPageNoFile = 0
                FirstTitle = True
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
                    ' A new PrintDocument replaces any previous one in pdoc.
                    initializeprintdocument = False
                    If pdoc IsNot Nothing Then
                        pdoc = Nothing
                    End If

                    Dim thisFileExistsInFolder As Boolean = False
                    Dim pdoc1 As New PrintDocument
                    pdoc = pdoc1

                    PrintPageNoFile = 0
                    ' Both completion flags are cleared here, so the rendering loop further down
                    ' runs until FmwkSummaryComplete becomes True again.
                    InputDataComplete = False
                    FmwkSummaryComplete = False
                    ' Cancel is hidden because the file branch has no cancel checks.
                    MessageformForm.BtnCancel.Visible = False

                    PrintLineFile = 100           'Force the file name to be re-created
                    MaxSteps = MaxSteps + NoofBlocks
                    PrintInputFmwk = False
                    PrintInputComp = False
                    ThisNewPage = False
                    'Save the current directory
                    Current_Directory = Environment.CurrentDirectory

                    Dim newFileDialog As New SaveFileDialog              'Prepare File dialog
                    newFileDialog.Filter = "Results Image File | *.bmp"
                    newFileDialog.Title = "Choose the folder and file name"
                    ' OverwritePrompt is off because the chosen name only serves as a base for
                    ' per-page files; the overwrite question is asked later against those page
                    ' files.
                    newFileDialog.OverwritePrompt = False

                    ThisFolderName = Environment.CurrentDirectory
                    ' When the working directory exists, the dialog opens there with ProjectName &
                    ' "FW" as the suggested name; otherwise thisFileExistsInFolder is set, and
                    ' this later skips the existing-page check.
                    If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                        thisFileExistsInFolder = False
                        newFileDialog.InitialDirectory = Environment.CurrentDirectory
                        newFileDialog.FileName = ProjectName & "FW"
                    Else
                        thisFileExistsInFolder = True
                    End If

                    UserAction = newFileDialog.ShowDialog()
                    'If CANCEL was selected find file dialogue is terminated
                    If UserAction = Windows.Forms.DialogResult.Cancel Then
                        ' Cancelling the dialog undoes this run: it closes the progress form,
                        ' drops the print document, restores the cursor and clears SummaryPrint
                        ' before leaving.
                        InitializeMessageForm = False
                        If MessageformForm IsNot Nothing Then
                            MessageformForm.Close()
                            MessageformForm = Nothing
                        End If
                        If pdoc IsNot Nothing Then
                            pdoc = Nothing
                        End If
                        Me.Cursor = Cursors.Arrow
                        Me.Refresh()
                        newFileDialog.Dispose()
                        SummaryPrint = False
                        frmP.Dispose()
                        Exit Sub
                    ElseIf UserAction = Windows.Forms.DialogResult.OK Then
                        'When OK, Resets the current default path to the location of the new file name
                        ThisFolderName = My.Computer.FileSystem.GetParentPath(newFileDialog.FileName)
                        ' This takes the file name, then removes a four-character extension. For
                        ' example, "C:\Jobs\ProjFW.bmp" gives "ProjFW.bmp", which becomes "ProjFW".
                        MainFileName = System.IO.Path.GetFileName(newFileDialog.FileName)           'Get the file name in path
                        MainFileName = VB.Left(MainFileName, Len(MainFileName) - 4)            'Remove the file type extension
                    End If
                    ' Pages are drawn into a PreviewPrintController rather than sent to a printer,
                    ' in landscape.
                    pdoc.PrintController = New PreviewPrintController
                    ppc = pdoc.PrintController
                    pdoc.DefaultPageSettings.Landscape = True

                    ' If no folder was obtained, the dialog is shown again and ProjectPath is
                    ' taken from the newly chosen file.
                    If ThisFolderName = "" Then
                        UserAction = newFileDialog.ShowDialog()
                        If UserAction = Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        Else
                            ProjectPath = My.Computer.FileSystem.GetParentPath(newFileDialog.FileName)
                        End If
                    Else

                    End If
                    If UserAction = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    ' ProjectPath is set to the chosen folder here and is replaced below only when
                    ' the user declines to overwrite.
                    ProjectPath = ThisFolderName
                    If Not My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then

                        thisFileExistsInFolder = True
                    Else
                        'If this file name exists pop up a box for overwrite.
                        If Not thisFileExistsInFolder Then
                            ' Changes the working directory to the chosen folder; it is restored
                            ' from Current_Directory after rendering, or in Errhand.
                            My.Computer.FileSystem.CurrentDirectory = ThisFolderName
                            Dim MyFileCollection = My.Computer.FileSystem.GetFiles(ThisFolderName)

                            If MyFileCollection.Count > 0 Then
                                Dim BaseFileName As String = MainFileName & "Pg1.bmp"
                                Dim thisPageNo As Integer = 1
                                Dim BaseFileNo As Integer = 0
                                Dim MaxBaseFileNo As Integer = 0
                                Dim ThisBaseFileExistsInFolder As Boolean = False
                                ' Scans pages 1 to 40 for images named MainFileName & "Pg" & n &
                                ' ".bmp" and counts those present; pages above 40 are not counted.
                                For baseN As Integer = 1 To 40
                                    If FileIO.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & baseN & ".bmp") Then
                                        ThisBaseFileExistsInFolder = True
                                        MaxBaseFileNo = MaxBaseFileNo + 1
                                    End If
                                Next
                                If ThisBaseFileExistsInFolder Then
                                    ' The question is asked only if at least one of the scanned
                                    ' page files exists.
                                    Dim UserChoice As String = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)
                                    If UserChoice = vbYes Then
                                        Dim thisFileExists = True
                                        ' Pages are deleted in order from Pg1 until at least as many files
                                        ' have been removed as the scan counted. For example, if
                                        ' Pg1, Pg2 and Pg4 exist, the count is 3: Pg1 and Pg2 are
                                        ' deleted, Pg3 is skipped, Pg4 is deleted, and the loop
                                        ' stops at the missing Pg5.
                                        Do While thisFileExists
                                            BaseFileName = ThisFolderName & "\" & MainFileName & "Pg" & thisPageNo & ".bmp"
                                            If FileIO.FileSystem.FileExists(BaseFileName) Then
                                                FileIO.FileSystem.DeleteFile((BaseFileName))
                                                thisPageNo = thisPageNo + 1
                                                BaseFileNo = BaseFileNo + 1
                                            Else
                                                thisPageNo = thisPageNo + 1
                                                If BaseFileNo >= MaxBaseFileNo Then
                                                    thisFileExists = False
                                                End If
                                            End If
                                        Loop
                                        ProjectPath = ThisFolderName
                                    ElseIf UserChoice = vbNo Then
                                        ' Declining keeps the old files and points ProjectPath at
                                        ' a "New Folder" subfolder of the chosen folder.
                                        MsgBox("Files will be saved in a new folder")
                                        My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\New Folder")
                                        ProjectPath = ThisFolderName & "\New Folder"
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' FmwkSummaryComplete was cleared earlier in this branch and is not set again
                    ' before this test, so the Else part is the path taken.
                    If FmwkSummaryComplete Then
                        Environment.CurrentDirectory = Current_Directory
                        If ppc IsNot Nothing Then
                            ppc = Nothing
                        End If
                        If pdoc IsNot Nothing Then
                            pdoc = Nothing
                            pdoc.Dispose()
                        End If
                        GC.Collect()
                        PrintPageNoFile = 0
                        FirstTitle = False
                    Else
                        ' Each pass builds a fresh landscape PrintDocument with a
                        ' PreviewPrintController, attaches pdoc_PrintPage and SaveImage, and calls
                        ' Print, which raises PrintPage for each page and EndPrint when the job
                        ' ends. Nothing in this method sets FmwkSummaryComplete inside the loop,
                        ' so the loop ends only when the flag changes during Print or an error
                        ' reaches Errhand.
                        Do While FmwkSummaryComplete = False
                            If ppc IsNot Nothing Then ppc = Nothing
                            If pdoc IsNot Nothing Then pdoc.Dispose()
                            pdoc.Dispose()
                            GC.Collect()
                            Dim pdoc2 As New PrintDocument
                            pdoc = pdoc2

                            pdoc2.Dispose()
                            pdoc.PrintController = New PreviewPrintController
                            ppc = pdoc.PrintController
                            pdoc.DefaultPageSettings.Landscape = True

                            AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                            AddHandler pdoc.EndPrint, AddressOf SaveImage
                            pdoc.Print()
                            ppc = Nothing

                            pdoc.Dispose()
                            ' The handlers are detached after Print so they stay attached only for
                            ' the duration of that pass.
                            RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                            RemoveHandler pdoc.EndPrint, AddressOf SaveImage

                        Loop
                    End If

                    ' After rendering, the completion flags are set and file page numbering is
                    ' reset.
                    PrintPageNoFile = 0
                    InputDataComplete = True
                    FmwkSummaryComplete = True
                    'Reset the current default path to the default path
                    Environment.CurrentDirectory = Current_Directory

                    If ppc IsNot Nothing Then
                        ppc = Nothing
                    End If
                    pdoc.Dispose()

                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                End If
            End If
            ' Restores the normal cursor and reverses the 1.2 widening of the progress form before
            ' closing it.
            Me.Cursor = Cursors.Arrow
            Application.DoEvents()
            MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width / 1.2
            MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width / 1.2
            MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width / 1.2
            MessageformForm.Panel1.Width = MessageformForm.Panel1.Width / 1.2
            MessageformForm.Width = MessageformForm.Width / 1.2

            MessageformForm.Close()
        End If

        Me.Cursor = Cursors.Arrow
        Application.DoEvents()
        ' On the normal exit, SummaryPrint is cleared and the options form is disposed.
        SummaryPrint = False
        frmP.Dispose()
        Exit Sub
Errhand:
        If previewThread IsNot Nothing Then previewThread.Abort()
        If MessageformForm IsNot Nothing Then MessageformForm.Close()
        Me.Cursor = Cursors.Arrow
        Environment.CurrentDirectory = Current_Directory
        ' An error whose message text is "Cancel was selected." ends the method quietly, with no
        ' report and no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        ' Any other error is shown, followed by an advice message, and the project is then saved
        ' through SaveProject.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Fabrikam Steelworks for advice. The project data will now be saved.")
        SaveProject()
    End Sub

End Class
