' Handles the toolbar actions of the formwork design results form: returning to the composite
' design form, stepping to the previous or next block, printing the form itself, and producing a
' summary of input and design data for preview, printer or image files. Block navigation works
' through the shared counter XCount and the shared count NoofBlocks, redesigning the chosen block
' before the "Current Block" label is refreshed. Summary output sets shared print flags, shows the
' print options dialog, and then drives a progress message form while the input and results
' routines write to the shared Printer or to a PrintDocument. Each handler except the form print
' traps runtime errors, exits quietly on a cancellation error, and otherwise reports the error and
' saves the project.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class FormworkDesign
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Goes back to the composite design form and hides this one. XCount is decremented before the
    ''' label is written, so with block 3 of 5 current the label reads "Current Block: 2 of (5)".
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Any runtime error jumps to ErrHandler at the end of the method.
        On Error GoTo ErrHandler
        If PrintFmwkDes = 0 Then
        End If


        ' The composite design form is kept in a shared reference and built only when none exists
        ' yet, with InitializeCompDesign cleared before construction; later clicks reuse the same
        ' instance.
        If Common.CompDesignForm Is Nothing Then
            Common.InitializeCompDesign = False
            Dim CompDesign As New CompDesign
            Common.CompDesignForm = CompDesign
        End If
        XCount = XCount - 1
        Common.CompDesignForm.Visible = True
        ' The block label is only rewritten when the project has more than one block.
        If NoofBlocks > 1 Then
            lblCurrentBlock.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        End If
        Me.Visible = False
        Exit Sub
ErrHandler:
        ' Errors are matched on their message text; a cancellation leaves without the message
        ' boxes or the save.
        If (ErrorToString(Err.Number) = "Cancel was selected.") Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' Any other error is shown to the user and then the project data is saved.
        Call SaveProject()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Moves to the previous block. The counter changes first, so DesignFormwork and
    ''' ProcessPrevAndNext both work on the new block index rather than the one being left.
    ''' </summary>
    Private Sub toolPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrHandler
        XCount = XCount - 1
        ' Order matters: the design must be recomputed for the new block before the navigation
        ' state and the label are updated from it.
        Call DesignFormwork()
        Call ProcessPrevAndNext()
        If NoofBlocks > 1 Then

            lblCurrentBlock.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        End If

        ' When PrintFmwkDes is 0 the shared design form instance is shown again after the
        ' redesign.
        If PrintFmwkDes = 0 Then
            Common.FormworkDesignForm.Show()
        End If

        If XCount = 1 Then
        End If

        If XCount > 1 And XCount < NoofBlocks Then
        End If
        Exit Sub
ErrHandler:
        If (ErrorToString(Err.Number) = "Cancel was selected.") Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Moves to the next block using the same sequence as the previous-block handler: increment
    ''' XCount, redesign, update navigation, refresh the label, and show the form unless
    ''' PrintFmwkDes is nonzero.
    ''' </summary>
    Public Sub toolNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrHandler
        XCount = XCount + 1
        Call DesignFormwork()
        Call ProcessPrevAndNext()
        If NoofBlocks > 1 Then
            lblCurrentBlock.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        End If

        If PrintFmwkDes = 0 Then
            Common.FormworkDesignForm.Show()
        End If

        If XCount = NoofBlocks Then
        End If

        If XCount > 1 And XCount < NoofBlocks Then
        End If
        Exit Sub
ErrHandler:
        If (ErrorToString(Err.Number) = "Cancel was selected.") Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Prints an image of the form itself. A cover panel is shown and the navigation buttons that
    ''' are currently visible are hidden for the print, then exactly those buttons are made visible
    ''' again afterwards.
    ''' </summary>
    Private Sub toolPrintform_Click(sender As Object, e As EventArgs) Handles ToolPrintForm.Click
        IsPrinting = True
        panelCover.Visible = True
        lblProjectName.Focus()
        ' Refresh plus DoEvents lets the cover panel and focus change paint before printing
        ' begins.
        Me.Refresh()
        Application.DoEvents()

        ' strBtns records which buttons were visible, one token per button; if only the first and
        ' fourth are visible it becomes "1,4".
        Dim strBtns As String = ""
        If BacktoFmwkInput.Visible = True Then
            strBtns = strBtns & "1"
        End If
        If BackToAnalysis.Visible = True Then
            strBtns = strBtns & ",2"
        End If
        If PrevBlock.Visible = True Then
            strBtns = strBtns & ",3"
        End If
        If NextBlock.Visible = True Then
            strBtns = strBtns & ",4"
        End If
        ' The first token has no comma because it is always at the start of the string when
        ' present, and none of the other tokens contain "1", so each InStr test matches only its
        ' own button.
        If InStr(strBtns, "1") > 0 Then
            BacktoFmwkInput.Visible = False
        End If
        If InStr(strBtns, ",2") > 0 Then
            BackToAnalysis.Visible = False
        End If
        If InStr(strBtns, ",3") > 0 Then
            PrevBlock.Visible = False
        End If
        If InStr(strBtns, ",4") > 0 Then
            NextBlock.Visible = False
        End If

        ' The form is printed while the recorded buttons are hidden.
        Print(Me)


        ' Only the buttons recorded in strBtns are restored, so buttons that were already hidden
        ' stay hidden.
        If InStr(strBtns, "1") > 0 Then
            BacktoFmwkInput.Visible = True
        End If
        If InStr(strBtns, ",2") > 0 Then
            BackToAnalysis.Visible = True
        End If
        If InStr(strBtns, ",3") > 0 Then
            PrevBlock.Visible = True
        End If
        If InStr(strBtns, ",4") > 0 Then
            NextBlock.Visible = True
        End If

        panelCover.Visible = False
        Me.Refresh()
        Application.DoEvents()
        ' IsPrinting is cleared last, after the cover panel is removed and the form repainted.
        IsPrinting = False
    End Sub
    ''' <summary>
    ''' Builds the input and design summary. The user picks preview, printer or image files in a
    ''' fresh PrintOptions dialog; a widened message form then shows step progress while
    ''' PrintingInputData and PrintFmwkResultsSummary write pages, with a footer and page numbers
    ''' added at the end.
    ''' </summary>
    Private Sub toolsummaryinput_Click(sender As Object, e As EventArgs) Handles ToolSummaryInput.Click

        On Error GoTo ErrHandler
        'Initialize the print options form - create a new instance of the print options form
        Dim PrintOptionsForm As PrintOptions
        ' A new options form is created on every click and disposed on every exit, including the
        ' error path.
        Common.InitializePrintOptions = False
        PrintOptionsForm = New PrintOptions
        ' Declared at method level so the error handler can abort the preview thread if it was
        ' started.
        Dim threadToKill As Threading.Thread
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        'printing variables initialisation
        PrintPageNo = 0 'set the print page number to zero
        FirstTitle = True  'first page is the title page, so set it to true
        InputOnly = False 'print input and design summary
        SummaryPrint = True 'print from the tool bar
        FmwkAuditPrint = False
        CompSummaryComplete = True
        ' PrintOptionOK and PrinterOptions are read only after this modal dialog closes.
        PrintOptionsForm.ShowDialog()
        ' When the options were not confirmed nothing is printed and control falls through to the
        ' common cleanup.
        If PrintOptionOK = False Then
        Else

            Common.InitializeMessageForm = False
            ' Any previous message form reference is dropped and replaced by a new instance.
            If Common.MessageformForm Is Nothing Then
            Else
                Common.MessageformForm = Nothing
            End If
            Dim MsgForm As MessageForm
            MsgForm = New MessageForm
            Common.MessageformForm = MsgForm
            Common.MessageformForm.Cursor = Cursors.WaitCursor

            ' The message form and its controls are widened by 20 percent, so a 300-pixel label
            ' becomes 360; the same widths are divided by 1.2 again before the form is closed.
            Common.MessageformForm.Width = Common.MessageformForm.Width * 1.2
            Common.MessageformForm.Panel1.Width = Common.MessageformForm.Panel1.Width * 1.2
            Common.MessageformForm.lblMessage.Width = Common.MessageformForm.lblMessage.Width * 1.2
            Common.MessageformForm.lblSubMessage.Width = Common.MessageformForm.lblSubMessage.Width * 1.2
            Common.MessageformForm.lblSubMessage2.Width = Common.MessageformForm.lblSubMessage2.Width * 1.2
            Common.MessageformForm.BtnCancel.Width = Common.MessageformForm.BtnCancel.Width * 1.2

            ' Right-aligns the Cancel button with the sub-message label; with label Left 20, Width
            ' 360 and a 90-wide button, the button's Left is 290.
            Common.MessageformForm.BtnCancel.Left = Common.MessageformForm.lblSubMessage.Left + Common.MessageformForm.lblSubMessage.Width - Common.MessageformForm.BtnCancel.Width
            Common.MessageformForm.lblSubMessage2.Visible = True
            Common.MessageformForm.BtnCancel.Visible = True

            Common.MessageformForm.Height = Common.MessageformForm.Panel1.Height
            Application.DoEvents()
            Dim printDialog As New Object
            ' Centres the message form over this form: X is this form's left plus half its width
            ' minus half the message width, so 100 + 400 - 180 gives 320.
            Common.MessageformForm.Location = New System.Drawing.Point(Me.Location.X + (Me.Width / 2) - (Common.MessageformForm.Width / 2), Me.Location.Y + (Me.Height / 2) - (Common.MessageformForm.Height / 2))
            Common.MessageformForm.lblMessage.Text = "Please wait while design summary is prepared ...."
            Common.MessageformForm.lblSubMessage.Visible = True
            Common.MessageformForm.lblSubMessage.Text = "Generating input data ....."
            Common.MessageformForm.lblSubMessage2.Text = "Please wait ...."
            Application.DoEvents()

            Common.MessageformForm.Show()
            Application.DoEvents()
            Common.MessageformForm.Refresh()
            Application.DoEvents()
            Common.MessageformForm.lblMessage.Visible = True
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            Application.DoEvents()
            ' thisstep and MaxSteps drive the "Step n of m" text; each output branch adds
            ' NoofBlocks to MaxSteps, so with 3 blocks the first text is "Step 1 of 8".
            thisstep = 1
            MaxSteps = 5
            'Define the type of document to print
            'The options are:
            'printtofile - save image
            'Printprintertoprinter - to start printing to printer
            'Printpreviewtopreview - to see the print before printing

            MsgStatus = ""
            ' PrinterOptions.PrintAction comes from the options dialog and selects preview,
            ' printer or image-file output.
            Select Case PrinterOptions.PrintAction
                Case PrintAction.PrintToPreview
                    'Print/view to the screen
                    Printer.KillDoc()
                    ' Duplex is copied to the printer only when the user chose a setting other
                    ' than Default.
                    If PrinterOptions.Duplex = Duplex.Default Then
                    Else
                        Printer.Duplex = PrinterOptions.Duplex
                    End If
                    Printer.PrintAction = PrinterOptions.PrintAction
                    ' PreviewMaximize runs on its own thread while the preview is built; the
                    ' thread is aborted after the preview branch and in the error handler.
                    threadToKill = New System.Threading.Thread(AddressOf PreviewMaximize)
                    threadToKill.Start()
                    Printer.PrintAction = PrintAction.PrintToPreview
                    Select Case CurrentForm
                        Case CurrentFormEnum.FormworkAnalysisResults
                            ' The loop body runs once because RunOnce is cleared at its end; Exit
                            ' Do gives every cancellation check between steps a single exit point
                            ' that skips the footer and EndDoc.
                            Dim RunOnce As Boolean = True
                            Do
                                Application.DoEvents()

                                If ThisCancel = True Then Exit Do
                                MaxSteps = MaxSteps + NoofBlocks
                                PrintInputFmwk = True
                                PrintInputComp = False
                                Common.MessageformForm.lblSubMessage.Text = "Generating input data ....."
                                Common.MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
                                Common.MessageformForm.Refresh()
                                thisstep = thisstep + 1
                                Application.DoEvents()

                                If ThisCancel = True Then Exit Do
                                ' PrintOptionOK is tested again after the input pages, so the
                                ' results summary is added only while it is still true.
                                PrintingInputData()

                                Application.DoEvents()

                                If ThisCancel = True Then Exit Do

                                If PrintOptionOK = True Then
                                    Common.MessageformForm.lblSubMessage.Text = "Generating formwork design data ....."
                                    Common.MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                                    thisstep = thisstep + 1
                                    Common.MessageformForm.Refresh()

                                    Application.DoEvents()

                                    If ThisCancel = True Then Exit Do
                                    PrintFmwkResultsSummary()
                                    Application.DoEvents()

                                    If ThisCancel = True Then Exit Do
                                End If
                                ' The footer and page numbers are written last, and EndDoc then
                                ' hands the finished document to the preview.
                                PrintingFooterPageNo()
                                Printer.EndDoc()
                                RunOnce = False
                            Loop While RunOnce
                            ' ThisCancel is reset after the loop so the next summary run starts
                            ' uncancelled.
                            ThisCancel = False
                        Case CurrentFormEnum.CompositeSlabDesign

                    End Select
                    threadToKill.Abort()

                ' Direct printing uses the same sequence as the preview, without the preview
                ' thread or the cancellation checks between steps.
                Case PrintAction.PrintToPrinter
                    Select Case CurrentForm
                        Case CurrentFormEnum.FormworkAnalysisResults
                            Printer.KillDoc()
                            If PrinterOptions.Duplex = Duplex.Default Then
                            Else
                                Printer.Duplex = PrinterOptions.Duplex
                            End If
                            Printer.PrintAction = PrinterOptions.PrintAction

                            MaxSteps = MaxSteps + NoofBlocks
                            PrintInputFmwk = True
                            PrintInputComp = False
                            Common.MessageformForm.lblSubMessage.Text = "Generating input data ....."
                            Common.MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
                            Common.MessageformForm.Refresh()
                            thisstep = thisstep + 1


                            Common.MessageformForm.Refresh()
                            PrintingInputData()
                            If PrintOptionOK = True Then
                                Common.MessageformForm.lblSubMessage.Text = "Generating formwork design data ....."
                                Common.MessageformForm.lblsubmessage2.Text = "Step " & thisstep & " of " & MaxSteps
                                thisstep = thisstep + 1

                                Common.MessageformForm.Refresh()

                                PrintFmwkResultsSummary()
                            End If
                            PrintingFooterPageNo()
                            Printer.EndDoc()
                        Case CurrentFormEnum.CompositeSlabDesign

                    End Select
                ' Image output renders pages through a PrintDocument with a PreviewPrintController
                ' and saves them as .bmp files; cancelling part way is not offered, so the Cancel
                ' button is hidden.
                Case PrintAction.PrintToFile
                    'Save the pages as image files
                    PrintPageNoFile = 0
                    FirstTitle = True 'keep record of the first page - should be printed as a title page
                    Common.MessageformForm.BtnCancel.Visible = False
                    PrintInputFmwk = True
                    PrintInputComp = False
                    MaxSteps = MaxSteps + NoofBlocks

                    'Print document initialization
                    Common.InitializePrintDocument = False
                    If Common.Pdoc Is Nothing Then
                    Else
                        Common.Pdoc = Nothing
                    End If
                    Dim folderexists As Boolean = False
                    Dim objprint As New System.Drawing.Printing.PrintDocument
                    Common.Pdoc = objprint
                    PrintPageNoFile = 0
                    InputDataComplete = False
                    FmwkSummaryComplete = False
                    PrintLineFile = 100 ' causes the new page line to be printed first time
                    ThisNewPage = False

                    Dim MyCurrentLocation As String

                    ' The working directory is remembered because the existing-file check changes
                    ' it; it is restored after the images are written.
                    MyCurrentLocation = System.Environment.CurrentDirectory
                    'Save file dialog to check whether the file already exists
                    Dim SaveFileDialog As New SaveFileDialog

                    SaveFileDialog.Filter = "Results Image File | *.bmp"
                    SaveFileDialog.Title = "Choose the folder and file name"

                    SaveFileDialog.OverwritePrompt = False ' this is done manually when processing files


                    ThisFolderName = System.Environment.CurrentDirectory
                    ' folderexists ends up True only when the directory is missing, and the
                    ' existing-file check further down runs only while it is False.
                    If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                        folderexists = False
                        SaveFileDialog.InitialDirectory = System.Environment.CurrentDirectory
                        ' The suggested file name is the project name followed by "FWI", for
                        ' example "ProjFWI".
                        SaveFileDialog.FileName = ProjectName & "FWI"
                    Else
                        folderexists = True
                    End If
                    UserAction = SaveFileDialog.ShowDialog()


                    ' A ShowDialog result of 2 (DialogResult.Cancel) closes the message form,
                    ' drops the document, clears SummaryPrint, disposes the options form and
                    ' leaves.
                    If UserAction = 2 Then
                        Common.InitializeMessageForm = False
                        If Not Common.MessageformForm Is Nothing Then
                            Common.MessageformForm.Close()
                            Common.MessageformForm = Nothing
                        End If
                        If Not Common.Pdoc Is Nothing Then
                            Common.Pdoc = Nothing
                        End If
                        Me.Cursor = Cursors.Arrow
                        Me.Refresh()
                        SaveFileDialog.Dispose()
                        SummaryPrint = False
                        PrintOptionsForm.Dispose()
                        Exit Sub
                    End If

                    ' A result of 1 (DialogResult.OK) takes the chosen folder and a base file name
                    ' without extension.
                    If UserAction = 1 Then
                        ThisFolderName = My.Computer.FileSystem.GetParentPath(SaveFileDialog.FileName)
                        ' Strips the folder and the ".bmp" extension from the chosen path. For
                        ' "C:\Jobs\ProjFWI.bmp", the folder is "C:\Jobs", the name "ProjFWI.bmp",
                        ' and Left drops 4 to leave "ProjFWI".
                        MainFileName = System.IO.Path.GetFileName(SaveFileDialog.FileName)
                        MainFileName = Strings.Left(MainFileName, Len(MainFileName) - 4) '4 extra characters for ".bmp"
                    End If

                    ' A PreviewPrintController renders pages into memory instead of to a printer;
                    ' it is kept in ppc for the page handlers.
                    Common.Pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                    ppc = Common.Pdoc.PrintController

                    Common.Pdoc.DefaultPageSettings.Landscape = True

                    'Check to see whether the folder exists or not.
                    If ThisFolderName = "" Then
                        'Save file dialog to check whether the file already exists


                        UserAction = SaveFileDialog.ShowDialog()
                        If UserAction = 2 Then
                            Exit Sub
                        End If
                        ProjectPath = My.Computer.FileSystem.GetParentPath(SaveFileDialog.FileName)
                    End If
                    If UserAction = 2 Then Exit Sub ' Click Cancel
                    ' The chosen folder becomes ProjectPath unless the user later asks for a new
                    ' subfolder.
                    ProjectPath = ThisFolderName

                    If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                    Else
                        folderexists = True
                    End If

                    If folderexists = True Then
                    Else
                        Dim fileexists As Boolean

                        'Check to see whether the files already exist.
                        My.Computer.FileSystem.CurrentDirectory = ThisFolderName

                        Dim myFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
                        myFiles = My.Computer.FileSystem.GetFiles(ThisFolderName)
                        ' Existing images are only looked for when the chosen folder contains
                        ' files.
                        If myFiles.Count > 0 Then
                            Dim newfilename As String, i As Integer
                            newfilename = MainFileName & "Pg1.bmp"
                            i = 1
                            Dim xc As Integer, NoFilesFound As Integer
                            xc = 0
                            NoFilesFound = 0
                            Dim FileNameFound As Boolean
                            ' Probes names Pg1 to Pg40 and counts matches; if Pg1, Pg2 and Pg5
                            ' exist, NoFilesFound is 3.
                            For PageIndex As Integer = 1 To 40
                                If FileIO.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & PageIndex & ".bmp") Then
                                    FileNameFound = True
                                    NoFilesFound = NoFilesFound + 1
                                End If

                            Next
                            If FileNameFound = True Then
                                Dim response As String
                                response = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)
                                If response = vbYes Then

                                    Dim FileNameExists As Boolean = True
                                    ' Deletes pages from Pg1 upward until the deleted count
                                    ' reaches NoFilesFound at a missing name. With Pg1, Pg2 and
                                    ' Pg5 it deletes 1 and 2, passes 3 and 4 with the count at 2,
                                    ' deletes 5, and stops at 6.
                                    While FileNameExists = True
                                        newfilename = ThisFolderName & "\" & MainFileName & "Pg" & i & ".bmp"
                                        If FileIO.FileSystem.FileExists(newfilename) Then
                                            FileIO.FileSystem.DeleteFile(newfilename)
                                            i = i + 1
                                            xc = xc + 1
                                        Else
                                            i = i + 1
                                            If xc >= NoFilesFound Then FileNameExists = False
                                        End If
                                    End While
                                    ProjectPath = ThisFolderName
                                ElseIf response = vbNo Then
                                    ' Declining the overwrite creates a subfolder named "New
                                    ' Folder" under the chosen folder and writes the images there.
                                    MsgBox("Files will be saved in a new folder")
                                    My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\" & "New Folder")
                                    ProjectPath = ThisFolderName & "\" & "New Folder"
                                End If
                            End If
                        End If
                    End If

                    ' FmwkSummaryComplete was set False at the start of this branch, so the
                    ' page-rendering loop below is the path normally taken.
                    PrintPageNoFile = 0
                    If FmwkSummaryComplete = True Then

                        System.Environment.CurrentDirectory = MyCurrentLocation
                        If ppc Is Nothing Then
                        Else
                            ppc = Nothing
                        End If
                        If Common.Pdoc Is Nothing Then
                        Else
                            Common.Pdoc = Nothing
                            Common.Pdoc.Dispose()
                        End If
                        GC.Collect()
                        PrintPageNoFile = 0
                        FirstTitle = False 'not using title page for images
                    Else
                        ' Each pass builds a new landscape PrintDocument, attaches PDoc_PrintPage
                        ' and SaveImage, prints through a preview controller and detaches the
                        ' handlers. The loop ends only once FmwkSummaryComplete becomes true,
                        ' which nothing in the loop body sets directly.
                        While FmwkSummaryComplete = False
                            If ppc Is Nothing Then
                            Else
                                ppc = Nothing
                            End If
                            If Common.Pdoc Is Nothing Then
                            Else
                                Common.Pdoc.Dispose()
                            End If
                            Common.Pdoc.Dispose()
                            GC.Collect()



                            Dim objPrintnew As New System.Drawing.Printing.PrintDocument
                            Common.Pdoc = objPrintnew
                            Common.Pdoc.Dispose()

                            Common.Pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                            ppc = Common.Pdoc.PrintController

                            Common.Pdoc.DefaultPageSettings.Landscape = True
                            'Print the main document summary
                            AddHandler Common.Pdoc.PrintPage, AddressOf PDoc_PrintPage
                            AddHandler Common.Pdoc.EndPrint, AddressOf SaveImage
                            Common.Pdoc.Print()
                            ppc = Nothing
                            Common.Pdoc.Dispose()
                            RemoveHandler Common.Pdoc.PrintPage, AddressOf PDoc_PrintPage
                            RemoveHandler Common.Pdoc.EndPrint, AddressOf SaveImage
                        End While
                    End If

                    ' After the images are written, the completion flags are set, the page counter
                    ' reset and the original working directory restored.
                    PrintPageNoFile = 0
                    InputDataComplete = True
                    FmwkSummaryComplete = True
                    System.Environment.CurrentDirectory = MyCurrentLocation
                    If ppc Is Nothing Then
                    Else
                        ppc = Nothing
                    End If

                    Common.Pdoc.Dispose()
            End Select
            ' Common cleanup for all output actions: the cursor is restored, the message form is
            ' shrunk back by the 20 percent widening and closed.
            Me.Cursor = Cursors.Arrow
            Application.DoEvents()
            Common.MessageformForm.lblmessage.Width = Common.MessageformForm.lblmessage.Width / 1.2
            Common.MessageformForm.lblSubMessage.Width = Common.MessageformForm.lblSubMessage.Width / 1.2
            Common.MessageformForm.lblSubMessage2.Width = Common.MessageformForm.lblSubMessage2.Width / 1.2
            Common.MessageformForm.Panel1.Width = Common.MessageformForm.Panel1.Width / 1.2
            Common.MessageformForm.Width = Common.MessageformForm.Width / 1.2
            Common.MessageformForm.Close()
        End If


        ' SummaryPrint is cleared here on every normal exit, including when the print options were
        ' not confirmed.
        Me.Cursor = Cursors.Arrow
        Application.DoEvents()
        ' SummaryPrint is cleared and the options form disposed on every normal exit. The error
        ' path disposes the options form but leaves SummaryPrint set.
        SummaryPrint = False
        PrintOptionsForm.Dispose()
        Exit Sub
ErrHandler:
        ' The error path aborts the preview thread if it was started and closes the message form
        ' before the usual cancellation check, so neither outlives a failed print.
        If Not threadToKill Is Nothing Then threadToKill.Abort()
        If Not Common.MessageformForm Is Nothing Then
            Common.MessageformForm.Close()
            Common.MessageformForm = Nothing
        End If
        If Not PrintOptionsForm Is Nothing Then PrintOptionsForm.Dispose()
        If (ErrorToString(Err.Number) = "Cancel was selected.") Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub

    End Sub
End Class
