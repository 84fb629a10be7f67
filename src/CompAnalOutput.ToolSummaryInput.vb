' Prints a composite slab design summary of input data and results, to preview, to the printer, or
' as numbered bitmap page files. It reads print options, shows a widened progress form, and counts
' steps in MaxSteps and thisstep. Preview and printer runs call PrintingInputData,
' CompositeCalculations.PrintCompResultsSummary and PrintingFooterPageNo in order, then end the
' Printer document. File runs choose a folder and base name, handle existing page images, and
' print a PrintDocument with SpanInputCheck handlers until CompSummaryComplete is true. Shared
' flags such as SummaryPrint, PrintOptionOK and ThisCancel carry state between these routines.
Imports System.Drawing.Printing
Partial Public Class CompAnalOutput
    Inherits System.Windows.Forms.Form

  Private Sub toolsummaryinput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSummaryInput.Click

    ' Any runtime error jumps to outer2, which closes the progress form, restores the start
    ' directory and either exits quietly on cancel or reports the error.
    On Error GoTo outer2
    ' Kept for the error handler, because the file branch changes the current directory.
    Dim StartDir As String = System.Environment.CurrentDirectory

    InitializePrintOptions = False
    Dim NewPrintOptions As PrintOptions
    NewPrintOptions = New PrintOptions
    Cursor = Cursors.WaitCursor
    System.Windows.Forms.Application.DoEvents()

    ' These flags are set before the options dialog opens, so the dialog and the print routines
    ' treat this run as a summary that starts at page 0.
    FirstTitle = True

    PrintPageNo = 0
    InputOnly = False
    SummaryPrint = True
    CompAuditPrint = False
    FmwkSummaryComplete = True

    ' The dialog's return value is not used; the outcome is read back through PrintOptionOK and
    ' PrinterOptions.
    NewPrintOptions.ShowDialog()


    If PrintOptionOK Then
      InitializeMessageForm = False
      If MessageformForm IsNot Nothing Then
        MessageformForm = Nothing
      End If
      Dim NewMessageForm As MessageForm
      NewMessageForm = New MessageForm
      ' A new MessageForm each run means the 1.2 scaling below starts from the designer sizes.
      MessageformForm = NewMessageForm

      MessageformForm.Cursor = Cursors.WaitCursor

      ' The form and its controls are widened by 20 percent, so a 400-pixel form becomes 480. The
      ' cancel button is then right-aligned to the widened sub-message label.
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
      System.Windows.Forms.Application.DoEvents()
      ' Centres the progress form over this form. For example, with this form at X 100 and 800
      ' wide and the progress form 480 wide, X is 100 + (800 - 480) / 2 = 260.
      MessageformForm.Location = New System.Drawing.Point(Location.X + (Width - MessageformForm.Width) / 2, Location.Y + (Height - MessageformForm.Height) / 2)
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

      thisstep = 1

      ' MaxSteps starts at 4 and loses one when ConcStrength(1) is 0. Each branch then adds 8 and
      ' drops one per absent optional section. For example, 4 + 8 = 12, and with no fire period
      ' and no point loads the display reads "of 10".
      MaxSteps = 4
      If ConcStrength(1) = 0 Then MaxSteps -= 1
      If PrinterOptions.PrintAction = PrintAction.PrintToPreview Then
        ' KillDoc drops any pending Printer output before the new settings are applied. Duplex is
        ' only overridden when the user picked a non-default value.
        Printer.KillDoc()
        If Not PrinterOptions.Duplex = System.Drawing.Printing.Duplex.Default Then Printer.Duplex = PrinterOptions.Duplex
        Printer.PrintAction = PrinterOptions.PrintAction

propresstdummy:
        ' PreviewMaximize runs on its own thread while pages are generated, and is aborted at
        ' propresend.
        Dim pth As New System.Threading.Thread(AddressOf PreviewMaximize)
        pth.Start()

        Printer.PrintAction = PrintAction.PrintToPreview
        ' The formwork branch holds no statements, so only CompositeSlabDesign produces output
        ' here.
        If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
          'Formwork
propres:
        ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
          'Composite only
          If 1 = 1 Then

composite2:
            MaxSteps += 8
            ' Loop While False runs the body once. Exit Do lets each cancel check leave early,
            ' which skips the footer and EndDoc but still reaches the ThisCancel reset.
            Do
              Application.DoEvents()
              If ThisCancel = True Then Exit Do

              If FireResPeriod = 0 Then MaxSteps -= 1
              If CompositeCalculations.NoofPointloads = 0 Then MaxSteps -= 1
              If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps -= 1
              If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps -= 1
              ' These flags select composite input rather than formwork input in
              ' PrintingInputData.
              PrintInputFmwk = False
              PrintInputComp = True

              MessageformForm.lblSubMessage.Text = "Generating input data ....."
              MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
              MessageformForm.Refresh()
              ' thisstep is advanced after its label is shown, so the next stage displays the next
              ' number.
              thisstep += 1
              Application.DoEvents()
              If ThisCancel = True Then Exit Do
propres2input:
              Call PrintingInputData()
              Application.DoEvents()
              If ThisCancel = True Then Exit Do
              ' Rechecked after the input data is written, and the results summary is produced
              ' only while it is still true.
              If PrintOptionOK Then
                MessageformForm.lblSubMessage.Text = "Generating composite slab design results ....."
                MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

                thisstep += 1
                MessageformForm.Refresh()
                Application.DoEvents()
                If ThisCancel = True Then Exit Do
propres3:
                CompositeCalculations.PrintCompResultsSummary()

                Application.DoEvents()
                If ThisCancel = True Then Exit Do
propres4:
              End If
propres5:
              Call PrintingFooterPageNo()
              ' EndDoc completes the document, which PrintToPreview sends to the preview.
              Printer.EndDoc()
            Loop While False
            ' Reset so the next run does not start out cancelled.
            ThisCancel = False
          End If
        End If
propresend:
        pth.Abort()
      ElseIf PrinterOptions.PrintAction = PrintAction.PrintToPrinter Then
        'Send to printer
        If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
          'Formwork
propresp:
        ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Then
          'Composite only
          If 1 = 1 Then

composite2P:
            ' Mirrors the preview path, without the helper thread, and applies the printer
            ' settings inside the composite branch.
            Printer.KillDoc()
            If Not PrinterOptions.Duplex = System.Drawing.Printing.Duplex.Default Then Printer.Duplex = PrinterOptions.Duplex
            Printer.PrintAction = PrinterOptions.PrintAction

            MaxSteps += 8
            Do
              Application.DoEvents()
              If ThisCancel = True Then Exit Do

              If FireResPeriod = 0 Then MaxSteps -= 1
              If CompositeCalculations.NoofPointloads = 0 Then MaxSteps -= 1
              If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps -= 1
              If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps -= 1
              PrintInputFmwk = False
              PrintInputComp = True

              MessageformForm.lblSubMessage.Text = "Generating input data ....."
              MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
              thisstep += 1
              MessageformForm.Refresh()
              Application.DoEvents()
              If ThisCancel = True Then Exit Do
propres2inputP:
              Call PrintingInputData()
              Application.DoEvents()
              If ThisCancel = True Then Exit Do
              If PrintOptionOK Then
                MessageformForm.lblSubMessage.Text = "Generating composite slab design results ....."
                MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps

                thisstep += 1
                MessageformForm.Refresh()
                Application.DoEvents()
                If ThisCancel = True Then Exit Do
propres3P:
                CompositeCalculations.PrintCompResultsSummary()

                Application.DoEvents()
                If ThisCancel = True Then Exit Do
              End If
propres5P:
              Call PrintingFooterPageNo()
              Printer.EndDoc()
            Loop While False
            ThisCancel = False
          End If
        End If
      ElseIf PrinterOptions.PrintAction = PrintAction.PrintToFile Then
        ' The file path has no ThisCancel checks, so the cancel button is hidden.
        MessageformForm.BtnCancel.Visible = False
        'Save to files
propres2f:
        PrintInputFmwk = False
        PrintInputComp = True
        MaxSteps += 8

        FirstTitle = True


        If FireResPeriod = 0 Then MaxSteps -= 1
        If CompositeCalculations.NoofPointloads = 0 Then MaxSteps -= 1
        If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps -= 1
        If NoofSpans = 1 And CrackControlReoPos = "Bottom" Then MaxSteps -= 1
        ' A fresh PrintDocument and cleared completion flags make the generation loop below run.
        InitializePrintDocument = False
        If pdoc IsNot Nothing Then
          pdoc = Nothing
        End If
        Dim createdir As Boolean
        createdir = False
        Dim PDoc1 As PrintDocument
        PDoc1 = New PrintDocument
        pdoc = PDoc1

        PrintPageNoFile = 1
        InputDataComplete = False
        CompSummaryComplete = False
        PrintLineFile = 100
        ThisNewPage = False
        ' Remembered so the working directory can be restored after ThisFolderName becomes
        ' current.
        Dim FolderForSL As String = Environment.CurrentDirectory
        Dim newsaveDialog As New SaveFileDialog
        newsaveDialog.Filter = "Results Image File | *.bmp"
        newsaveDialog.Title = "Choose the folder and file name"
        ' Overwrite prompting is off because existing page files are handled by the Pg1 to Pg40
        ' check below.
        newsaveDialog.OverwritePrompt = False
        ThisFolderName = System.Environment.CurrentDirectory

        If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
          createdir = False
          newsaveDialog.InitialDirectory = System.Environment.CurrentDirectory
          newsaveDialog.FileName = ProjectName & "CMI"
        Else
          createdir = True
        End If

        ' Cancelling closes the progress form, clears pdoc, restores the cursor and leaves without
        ' writing anything.
        UserAction = newsaveDialog.ShowDialog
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
          Exit Sub
        ElseIf UserAction = DialogResult.OK Then
          ThisFolderName = My.Computer.FileSystem.GetParentPath(newsaveDialog.FileName)
          MainFileName = System.IO.Path.GetFileName(newsaveDialog.FileName)
          ' Drops the last four characters, which with the .bmp filter are the extension.
          ' "ProjectCMI.bmp" becomes "ProjectCMI", and pages are then named ProjectCMIPg1.bmp,
          ' ProjectCMIPg2.bmp and so on.
          MainFileName = Microsoft.VisualBasic.Left(MainFileName, Len(MainFileName) - 4)
        End If

        ' PreviewPrintController renders pages in memory instead of sending them to a printer, and
        ' pages are laid out landscape.
        pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
        ppc = CType(pdoc.PrintController, PreviewPrintController)

        pdoc.DefaultPageSettings.Landscape = True

        If ThisFolderName = "" Then
          UserAction = newsaveDialog.ShowDialog
          If UserAction = DialogResult.Cancel Then Exit Sub
          ProjectPath = My.Computer.FileSystem.GetParentPath(newsaveDialog.FileName)
        End If

        If UserAction = DialogResult.Cancel Then Exit Sub
        ' ProjectPath defaults to the chosen folder. Answering No below redirects it to a New
        ' Folder subfolder.
        ProjectPath = ThisFolderName
        If My.Computer.FileSystem.DirectoryExists(ThisFolderName) = False Then
          createdir = True
        Else
          If createdir = False Then
            'directory already exists
            My.Computer.FileSystem.CurrentDirectory = ThisFolderName

            Dim filesList As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            filesList = My.Computer.FileSystem.GetFiles(ThisFolderName)

            If filesList.Count > 0 Then
              Dim FirstFilePath As String
              FirstFilePath = MainFileName & "Pg1.bmp"
              Dim FirstFile As Integer
              FirstFile = 1
              Dim FileCount As Integer
              FileCount = 0
              Dim FoundFile As Integer
              FoundFile = 0
              Dim DeleteFile As Boolean
              DeleteFile = False

              ' Probes Pg1 through Pg40 and counts the files that exist. That count, FoundFile,
              ' bounds the delete loop below.
              For I = 1 To 40
                Dim ThisFilePath As String
                ThisFilePath = ThisFolderName & "\" & MainFileName & "Pg" & I & ".bmp"
                If FileIO.FileSystem.FileExists(ThisFilePath) = True Then
                  DeleteFile = True
                  FoundFile += 1
                End If
              Next

              If DeleteFile = True Then
                Dim response As String
                response = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)

                If response = vbYes Then  ' User chose Yes.
                  ' Deletes numbered pages upward from Pg1, stepping over gaps, until the deleted
                  ' count reaches FoundFile. For example, with Pg1, Pg2 and Pg5 present, FoundFile
                  ' is 3, so Pg3 and Pg4 are skipped, Pg5 is deleted and the loop stops at Pg6.
                  Do While True 'DeleteFiles
                    FirstFilePath = ThisFolderName & "\" & MainFileName & "Pg" & FirstFile & ".bmp"
                    If FileIO.FileSystem.FileExists(FirstFilePath) = True Then
                      FileIO.FileSystem.DeleteFile(FirstFilePath)
                      FirstFile += 1
                      FileCount += 1
                    Else
                      FirstFile += 1
                      If FileCount >= FoundFile Then Exit Do
                    End If

                  Loop
                  ProjectPath = ThisFolderName
                ElseIf response = vbNo Then    ' User chose No.
                  MsgBox("Files will be saved in a new folder")
                  ' Existing pages are kept, and output goes to a New Folder subfolder of the
                  ' chosen folder.
                  My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\New Folder")
                  ProjectPath = ThisFolderName & "\New Folder"
                End If
              End If
            End If
          End If
        End If

        PrintPageNoFile = 0
        ' CompSummaryComplete was cleared earlier, so the Else branch is the one that runs after a
        ' normal folder choice.
        If CompSummaryComplete Then
          PrintPageNoFile = 0
          Environment.CurrentDirectory = FolderForSL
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
          ' Each pass builds a new PrintDocument, wires SpanInputCheck's PrintPage and EndPrint
          ' handlers, and prints through the preview controller. Nothing in this loop sets
          ' CompSummaryComplete, so the loop ends only once the handlers' side of the code has set
          ' it.
          Do Until CompSummaryComplete = True
            If ppc IsNot Nothing Then ppc = Nothing
            If pdoc IsNot Nothing Then
              pdoc.Dispose()
            End If
            pdoc.Dispose()
            GC.Collect()

            Dim PDoc1a As PrintDocument
            PDoc1a = New PrintDocument
            pdoc = PDoc1a
            pdoc.Dispose()

            pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
            ppc = CType(pdoc.PrintController, PreviewPrintController)
            pdoc.DefaultPageSettings.Landscape = True
            AddHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
            AddHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage
            pdoc.Print()

            ppc = Nothing
            pdoc.Dispose()
            ' Handlers are detached after each pass so the discarded document keeps no references
            ' to SpanInputCheck.
            RemoveHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
            RemoveHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage

          Loop
        End If
        ' After generation the counters reset, both completion flags are marked true and the
        ' original directory comes back.
        PrintPageNoFile = 0
        InputDataComplete = True
        CompSummaryComplete = True

        Environment.CurrentDirectory = FolderForSL
        If ppc IsNot Nothing Then
          ppc = Nothing
        End If
        If pdoc IsNot Nothing Then
          pdoc = Nothing
        End If
        GC.Collect()

      End If

      Me.Cursor = Cursors.Arrow
      System.Windows.Forms.Application.DoEvents()

      ' Reverses the earlier scaling, so 480 / 1.2 returns to 400.
      MessageformForm.lblMessage.Width = MessageformForm.lblMessage.Width / 1.2
      MessageformForm.lblSubMessage.Width = MessageformForm.lblSubMessage.Width / 1.2
      MessageformForm.lblSubMessage2.Width = MessageformForm.lblSubMessage2.Width / 1.2
      MessageformForm.BtnCancel.Width = MessageformForm.BtnCancel.Width / 1.2
      MessageformForm.Panel1.Width = MessageformForm.Panel1.Width / 1.2
      MessageformForm.Width = MessageformForm.Width / 1.2

      MessageformForm.Close()

    End If

    Me.Cursor = Cursors.Arrow
    System.Windows.Forms.Application.DoEvents()
    ' Cleared so later printing is not treated as a summary run.
    SummaryPrint = False

    Exit Sub
outer2:
    ' error catching

    Dim ErrorReply As String
    ' The error text is compared with "Cancel was selected." so that a user cancel closes quietly
    ' without a message or a save.
    ErrorReply = ErrorToString(Err.Number)
    If MessageformForm IsNot Nothing Then MessageformForm.Close()
    Me.Cursor = Cursors.Arrow
    SummaryPrint = False
    System.Environment.CurrentDirectory = StartDir
    If ErrorReply = "Cancel was selected." Then
      Exit Sub
    End If
    MsgBox(ErrorToString(Err.Number))
    MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
    ' For any other error the message is shown and then SaveProject runs to preserve the project
    ' data.
    SaveProject()

  End Sub
End Class
