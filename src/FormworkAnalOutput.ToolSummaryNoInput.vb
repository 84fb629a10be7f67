' Builds a formwork design summary for the analysis results and sends it, according to a
' PrintOptions dialog, to a print preview, to the printer, or to numbered bitmap files. Every
' output route runs the same sequence: PrintingInputData, then PrintFmwkResultsSummary if
' PrintOptionOK still holds, then PrintingFooterPageNo, then the document is closed. A MessageForm
' widened by a factor of 1.2 shows progress as "Step n of MaxSteps" and is shrunk back and closed
' at the end. The printing routines and this handler share state through class-level flags and
' counters such as SummaryPrint, FirstTitle, PrintPageNo, thisstep, MaxSteps and ThisCancel.
' Output is produced only when CurrentForm is FormworkAnalysisResults.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class FormworkAnalOutput
    Inherits Form

    ''' <summary>
    ''' Any runtime error is routed to error_handler, which stops the preview thread, restores the
    ''' working directory, closes the progress form and, unless the error text is the cancel
    ''' message, saves the project.
    ''' </summary>
    Private Sub toolsummarynoinput_Click(sender As Object, e As EventArgs) Handles ToolSummaryNoInput.Click

        On Error GoTo error_handler
        InitializePrintOptions = False
        Dim PrintOptionsForm As New PrintOptions
        Dim PreviewMax As System.Threading.Thread = Nothing
        Dim MyCurrentDir As String = Nothing
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' These counters and flags are reset before the options dialog opens, so that page
        ' numbering and title handling start fresh on every run; SummaryPrint is cleared again on
        ' every normal or cancelled exit.
        PrintPageNo = 0
        FirstTitle = True
        SummaryPrint = True
        FmwkAuditPrint = False
        InputOnly = False
        CompSummaryComplete = True
        ' The dialog is modal, and PrintOptionOK is read only after it closes; if it is False, the
        ' handler skips straight to the common cleanup at the end.
        PrintOptionsForm.ShowDialog()
        If PrintOptionOK Then

            InitializeMessageForm = False
            If MessageformForm IsNot Nothing Then
                MessageformForm = Nothing
            End If

            ' A new progress form is created on each run and replaces any earlier reference, so
            ' leftover sizing from a previous run cannot carry over.
            Dim MessageformForm1 As New MessageForm
            MessageformForm = MessageformForm1

            MessageformForm.Cursor = Cursors.WaitCursor
            MessageformForm.lblSubMessage2.Visible = True
            MessageformForm.BtnCancel.Visible = True

            ' Every width is scaled by 1.2 so the longer step messages fit; for example, a
            ' 300-pixel label becomes 360. The cancel button is then right-aligned with the right
            ' edge of lblSubMessage.
            MessageformForm.Width = MessageformForm.Width * 1.2
            MessageformForm.Panel1.Width = MessageformForm.Panel1.Width * 1.2
            MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width * 1.2
            MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width * 1.2
            MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width * 1.2
            MessageformForm.BtnCancel.Width = MessageformForm.BtnCancel.Width * 1.2
            MessageformForm.BtnCancel.Left = MessageformForm.lblSubMessage.Left + MessageformForm.lblSubMessage.Width - MessageformForm.BtnCancel.Width
            MessageformForm.Height = MessageformForm.Panel1.Height
            Application.DoEvents()
            Dim oEmpty As New Object
            ' Centres the progress form over this form. For example, with this form at X=100 and
            ' 800 wide and the message form 360 wide, X = 100 + 400 - 180 = 320.
            MessageformForm.Location = New Point(Me.Location.X + Me.Width / 2 - MessageformForm.Width / 2, Me.Location.Y + Me.Height / 2 - MessageformForm.Height / 2)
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
            ' The step total starts at 4 and later has NoofBlocks added, so with 3 blocks the
            ' first message reads "Step 1 of 7".
            thisstep = 1
            MaxSteps = 4
            MsgStatus = ""

            If PrinterOptions.PrintAction = PrintAction.PrintToPreview Then
                ' Any pending job is discarded before the duplex setting and PrintAction are
                ' applied. Duplex is set only when the user chose a value other than Default, so
                ' the printer otherwise keeps its own setting.
                Printer.KillDoc()
                If Not PrinterOptions.Duplex = Duplex.Default Then
                    Printer.Duplex = PrinterOptions.Duplex
                End If
                Printer.PrintAction = PrinterOptions.PrintAction

                ' PreviewMaximize runs on its own thread while the pages are generated, and it is
                ' aborted once EndDoc has returned.
                PreviewMax = New System.Threading.Thread(AddressOf PreviewMaximize)
                PreviewMax.Start()

                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then

                    Dim ThisFinish As Boolean = True
                    ' The loop body runs at most once, because ThisFinish is set False before Loop
                    ' While. The loop gives the Exit Do checks on ThisCancel a way to leave
                    ' between steps without reaching EndDoc.
                    Do
                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        MaxSteps = MaxSteps + NoofBlocks
                        PrintInputFmwk = False
                        PrintInputComp = False

                        MessageformForm.lblSubMessage.Text = "Generating input data ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        MessageformForm.Refresh()

                        Application.DoEvents()
                        If ThisCancel Then Exit Do
                        thisstep = thisstep + 1

                        ' DoEvents between the steps keeps the form responsive, so the cancel
                        ' button can set ThisCancel while the pages are built.
                        PrintingInputData()

                        Application.DoEvents()
                        If ThisCancel Then Exit Do

                        If PrintOptionOK Then
                            MessageformForm.lblSubMessage.Text = "Generating formwork design results ....."
                            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                            thisstep = thisstep + 1
                            MessageformForm.Refresh()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                            Call PrintFmwkResultsSummary()
                            Application.DoEvents()
                            If ThisCancel Then Exit Do
                        End If

                        ' The footer and page-number pass comes after both content steps and
                        ' before EndDoc closes the document.
                        Call PrintingFooterPageNo()

                        Application.DoEvents()
                        If ThisCancel Then Exit Do

                        Printer.EndDoc()
                        ThisFinish = False
                    Loop While ThisFinish

                    ' ThisCancel is cleared whether the loop ended normally or by cancelling, so
                    ' the next run does not stop at once.
                    ThisCancel = False

                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then

                End If
                PreviewMax.Abort()
            ElseIf PrinterOptions.PrintAction = PrintAction.PrintToPrinter Then
                ' The printer route runs the same sequence as the preview route, but without the
                ' maximizing thread, DoEvents or cancel checks.
                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then

                    Printer.KillDoc()
                    If Not PrinterOptions.Duplex = Duplex.Default Then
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

                    If PrintOptionOK Then
                        MessageformForm.lblSubMessage.Text = "Generating formwork design results ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        thisstep = thisstep + 1
                        MessageformForm.Refresh()
                        Call PrintFmwkResultsSummary()
                    End If
                    Call PrintingFooterPageNo()
                    Printer.EndDoc()
                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                End If

            ElseIf PrinterOptions.PrintAction = PrintAction.PrintToFile Then
                PrintPageNoFile = 0
                FirstTitle = True

                If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then

                    InitializePrintDocument = False
                    If pdoc IsNot Nothing Then
                        pdoc = Nothing
                    End If

                    Dim FileExists As Boolean = False
                    Dim PDoc1 As New PrintDocument
                    pdoc = PDoc1

                    PrintPageNoFile = 0
                    ' Both completion flags start False. The loop further down keeps printing
                    ' until FmwkSummaryComplete becomes True, and only the print-event code it
                    ' attaches can set that flag. The cancel button is hidden because this route
                    ' never checks ThisCancel.
                    InputDataComplete = False
                    FmwkSummaryComplete = False
                    MessageformForm.BtnCancel.Visible = False
                    PrintLineFile = 100

                    MaxSteps = MaxSteps + NoofBlocks
                    PrintInputFmwk = False
                    PrintInputComp = False

                    ThisNewPage = False

                    ' The working directory is saved because it is changed later to the chosen
                    ' folder; it is restored on success and in error_handler.
                    MyCurrentDir = Environment.CurrentDirectory

                    Dim FileSelect As New SaveFileDialog
                    FileSelect.Filter = "Results Image File | *.bmp"
                    FileSelect.Title = "Choose the folder and file name"
                    ' The dialog's own overwrite prompt is turned off because existing page files
                    ' are checked and deleted separately below.
                    FileSelect.OverwritePrompt = False

                    ThisFolderName = Environment.CurrentDirectory
                    ' If the current directory exists, the dialog opens there with a default name
                    ' of ProjectName followed by "FW". Otherwise FileExists is set True, which
                    ' later skips the check for existing page files.
                    If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                        FileExists = False

                        FileSelect.InitialDirectory = Environment.CurrentDirectory
                        FileSelect.FileName = ProjectName & "FW"
                    Else
                        FileExists = True
                    End If

                    UserAction = FileSelect.ShowDialog
                    ' A cancelled file dialog closes the progress form, drops the print document,
                    ' restores the cursor and leaves the method without printing.
                    If UserAction = DialogResult.Cancel Then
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
                        FileSelect.Dispose()
                        SummaryPrint = False
                        PrintOptionsForm.Dispose()
                        Exit Sub
                    Else

                        If UserAction = System.Windows.Forms.DialogResult.OK Then
                            ' Splits the chosen path into folder and base name. For example,
                            ' "C:\Jobs\ProjFW.bmp" with parent "C:\Jobs" gives the name
                            ' "ProjFW.bmp", and dropping 4 chars gives "ProjFW".
                            ' This assumes a 4-character extension including the dot.
                            ThisFolderName = My.Computer.FileSystem.GetParentPath(FileSelect.FileName)
                            MainFileName = System.IO.Path.GetFileName(FileSelect.FileName)
                            MainFileName = Microsoft.VisualBasic.Left(MainFileName, Len(MainFileName) - 4)
                        End If

                    End If

                    ' PreviewPrintController renders the pages as images in memory instead of
                    ' sending them to a printer. This is what lets the EndPrint handler save the
                    ' pages as bitmaps.
                    pdoc.PrintController = New PreviewPrintController
                    ppc = pdoc.PrintController
                    pdoc.DefaultPageSettings.Landscape = True

                    ' An empty folder name makes the dialog open a second time. Cancelling it
                    ' leaves the method; otherwise ProjectPath is taken from the new choice.
                    If ThisFolderName = "" Then
                        UserAction = FileSelect.ShowDialog
                        If UserAction = DialogResult.Cancel Then
                            Exit Sub
                        Else
                            ProjectPath = My.Computer.FileSystem.GetParentPath(FileSelect.FileName)
                        End If
                    Else
                    End If
                    If UserAction = DialogResult.Cancel Then
                        Exit Sub
                    End If

                    ' ProjectPath is the chosen folder unless the "New Folder" branch below
                    ' replaces it.
                    ProjectPath = ThisFolderName

                    ' When the folder does not exist, FileExists is set True and the whole
                    ' existing-file check is skipped.
                    If My.Computer.FileSystem.DirectoryExists(ThisFolderName) = False Then
                        FileExists = True
                    Else
                        If Not FileExists Then
                            My.Computer.FileSystem.CurrentDirectory = ThisFolderName
                            Dim mydir As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
                            mydir = My.Computer.FileSystem.GetFiles( _
                            ThisFolderName)
                            ' The existing-file check runs only when the folder already contains
                            ' at least one file.
                            If mydir.Count > 0 Then
                                Dim FirstFile As String = MainFileName & "Pg1.bmp"
                                Dim ExistingFiles As Integer = 1
                                Dim I As Integer = 0
                                Dim ExistingNo As Integer = 0
                                Dim Replace = False
                                ' Probes the names MainFileName & "Pg1.bmp" through "Pg40.bmp" and
                                ' counts how many exist. For example, if Pg1, Pg2 and Pg5 are
                                ' present, Replace becomes True and ExistingNo becomes 3.
                                For ThisInteger = 1 To 40
                                    If FileIO.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & ThisInteger & ".bmp") Then
                                        Replace = True
                                        ExistingNo = ExistingNo + 1
                                    End If
                                Next
                                If Replace Then

                                    ' This local UserAction hides the class-level field of the
                                    ' same name within this block.
                                    Dim UserAction As String = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)
                                    If UserAction = System.Windows.Forms.DialogResult.Yes Then
                                        Dim NoExit As Boolean = True
                                        ' Deletes page files in order from Pg1 and stops at the
                                        ' first missing page number reached after ExistingNo files
                                        ' have been deleted. With Pg1, Pg2 and Pg5 present, it
                                        ' deletes 1 and 2, passes over 3 and 4, deletes 5, and
                                        ' stops at 6. A file numbered above 40 that continues an
                                        ' unbroken run is also deleted.
                                        While NoExit
                                            FirstFile = ThisFolderName & "\" & MainFileName & "Pg" & ExistingFiles & ".bmp"
                                            If FileIO.FileSystem.FileExists(FirstFile) Then
                                                FileIO.FileSystem.DeleteFile(FirstFile)
                                                ExistingFiles = ExistingFiles + 1
                                                I = I + 1
                                            Else
                                                ExistingFiles = ExistingFiles + 1
                                                If I >= ExistingNo Then
                                                    NoExit = False
                                                End If
                                            End If
                                        End While
                                        ProjectPath = ThisFolderName
                                    Else
                                        ' Choosing No keeps the old pages: a "New Folder"
                                        ' subfolder is created under the chosen folder, and
                                        ' ProjectPath points there instead.
                                        If UserAction = System.Windows.Forms.DialogResult.No Then
                                            MsgBox("Files will be saved in a new folder")
                                            My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\New Folder")
                                            ProjectPath = ThisFolderName & "\New Folder"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If FmwkSummaryComplete Then
                        Environment.CurrentDirectory = MyCurrentDir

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
                        ' Each pass builds a fresh PrintDocument with a PreviewPrintController in
                        ' landscape, attaches pdoc_PrintPage and SaveImage, and calls Print. Print
                        ' raises PrintPage for each page and EndPrint once at the end. The
                        ' handlers are removed after every pass so they are never attached twice
                        ' to the same document.
                        Do While Not FmwkSummaryComplete

                            If ppc IsNot Nothing Then
                                ppc = Nothing
                            End If

                            If pdoc IsNot Nothing Then
                                pdoc.Dispose()
                            End If
                            pdoc.Dispose()
                            GC.Collect()

                            Dim NewPDoc As New PrintDocument
                            pdoc = NewPDoc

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


                    ' After the page passes, the counters and completion flags are set to their
                    ' finished state and the saved working directory is restored.
                    PrintPageNoFile = 0
                    InputDataComplete = True
                    FmwkSummaryComplete = True
                    Environment.CurrentDirectory = MyCurrentDir

                    If ppc IsNot Nothing Then
                        ppc = Nothing
                    End If

                    ' Disposing the following to skip warning message in Windows.
                    pdoc.Dispose()
                ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
                End If
            End If

            ' The label, panel and form widths are divided by 1.2 to undo the earlier enlargement
            ' before the progress form closes.
            Me.Cursor = Cursors.Arrow

            Application.DoEvents()

            MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width / 1.2
            MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width / 1.2
            MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width / 1.2
            MessageformForm.Panel1.Width = MessageformForm.Panel1.Width / 1.2
            MessageformForm.Width = MessageformForm.Width / 1.2

            MessageformForm.Close()
        End If

        ' Common exit: the cursor is restored, SummaryPrint is cleared and the options dialog is
        ' disposed, whether or not printing took place.
        Me.Cursor = Cursors.Arrow
        Application.DoEvents()

        SummaryPrint = False

        PrintOptionsForm.Dispose()
        Exit Sub
error_handler:
        ' The preview thread is aborted only if it was started and is still running, and the
        ' directory is restored only if it was saved, because the error may have occurred before
        ' either step.
        If PreviewMax IsNot Nothing AndAlso PreviewMax.IsAlive Then PreviewMax.Abort()
        If MyCurrentDir IsNot Nothing Then Environment.CurrentDirectory = MyCurrentDir
        If MessageformForm IsNot Nothing Then MessageformForm.Close()
        Me.Cursor = Cursors.Arrow
        ' An error whose message text is "Cancel was selected." ends the method quietly. Any other
        ' error is shown to the user, followed by an advice message, and then SaveProject is
        ' called.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
        End If
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()


    End Sub


End Class
