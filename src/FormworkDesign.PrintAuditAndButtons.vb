' Handles the buttons on the formwork design results form: printing or saving an audit of the
' analysis results, going back to the input or analysis screens, stepping between blocks of spans,
' and opening help. Printing first shows a PrintOptions dialog listing the blocks. It then either
' hands preview and printer output to ChoosingFmwkAuditForms, or renders pages through a
' PreviewPrintController whose EndPrint handler SaveImage writes numbered .bmp files. Block
' navigation shares the index XCount (1 to NoofBlocks), redesigns through DesignFormwork and then
' sets the Prev/Next buttons. Each handler sends errors to a label that exits quietly on "Cancel
' was selected." and otherwise shows the error and calls SaveProject.
Partial Public Class FormworkDesign
    Inherits System.Windows.Forms.Form


    '********************************************************************************
    '    Purpose: Print formwork analysis results to default printer
    '********************************************************************************
    Private Sub PrintAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintAudit.Click
        ' Errors jump to ErrHandler, which on a cancel restores the cursor, the audit flag, XCount
        ' and the working directory before leaving.
        On Error GoTo ErrHandler

        Common.InitializePrintOptions = False
        Dim ThisForm As New PrintOptions
        Dim SaveXCount As Integer
        Dim listitem As New ListViewItem
        Dim SubListItem1 As ListViewItem
        Dim curdir As String = System.Environment.CurrentDirectory

        ' The shared block index is kept here and put back at the end and on cancel, so the form
        ' shows the same block after printing as before.
        SaveXCount = XCount

        System.Windows.Forms.Application.DoEvents()

        ' Shared flags read by the page printing routines: FmwkAuditComplete starts False and ends
        ' the file loop further down once set, and PageNoAudit starts at 1, which is why the total
        ' reported later is PageNoAudit - 1.
        FmwkAuditPrint = True
        InputOnly = False
        FmwkAuditComplete = False
        PageNoAudit = 1
        ThisXCount = 0
        SummaryPrint = False

        PrintPageNo = 0
        Me.Cursor = Cursors.WaitCursor

        ' Only the formwork analysis results view prints anything; the composite branch below does
        ' nothing.
        If CurrentForm = Common.CurrentFormEnum.FormworkAnalysisResults Then


            ' With several blocks the list gets a checked "All" entry first and then one entry per
            ' block, so NoofBlocks = 3 gives "All", "Block of spans 1", "Block of spans 2" and
            ' "Block of spans 3"; a single block gets one entry with checkboxes turned off.
            If NoofBlocks > 1 Then
                listitem.Text = "All"
                listitem.Checked = True
                ThisForm.listviewSpans.Items.Add(listitem)
                For X = 1 To NoofBlocks
                    SubListItem1 = New ListViewItem
                    SubListItem1.Text = "Block of spans " & X
                    ThisForm.listviewSpans.Items.Add(SubListItem1)
                Next
            Else
                'Only one block
                ThisForm.listviewSpans.CheckBoxes = False
                listitem.Text = "1 Block Only"
                ThisForm.listviewSpans.Items.Add(listitem)
            End If
            ' ShowDialog blocks until PrintOptions closes, and the shared PrintOptionOK is read
            ' afterwards as the dialog's outcome.
            ThisForm.ShowDialog()

            If PrintOptionOK Then
                Me.Cursor = Cursors.WaitCursor
                Dim StillSearching As Boolean = True
                ' Preview and printer share one path, file output takes the ElseIf branch, and any
                ' other print action skips both.
                If PrinterOptions.PrintAction = Drawing.Printing.PrintAction.PrintToPreview Or PrinterOptions.PrintAction = Drawing.Printing.PrintAction.PrintToPrinter Then
                    Printer.KillDoc()               'Tidy up the print document
                    '
                    Do
                        ' The loop body runs once, because StillSearching is cleared after the
                        ' first pass; checking ThisCancel first lets a pending cancel skip
                        ' printing entirely.
                        System.Windows.Forms.Application.DoEvents()
                        If ThisCancel Then
                            Exit Do
                        End If

                        'Print material properties information to the default printer or print preview screen
                        ChoosingFmwkAuditForms()        'Choose first formwork audit in the list

                        StillSearching = False

                    Loop While StillSearching

                    ' Reset so that a cancel from this run does not stop the next print.
                    ThisCancel = False
                ElseIf PrinterOptions.PrintAction = Drawing.Printing.PrintAction.PrintToFile Then
                    '
                    initializeprintdocument = False
                    If pdoc IsNot Nothing Then
                        pdoc = Nothing
                    End If
                    Dim PromptString As String = ""
                    Dim NewFolder As Boolean = False
                    ' Page and line counters used by the file page handler are reset for a fresh
                    ' run.
                    PrintPageNoFile = 1
                    PrintLineFile = 2100
                    ThisNewPage = False
                    '
                    'Remember current directory
                    curdir = System.Environment.CurrentDirectory
                    ' The dialog only picks a folder and base name; OverwritePrompt is off because
                    ' existing page files are checked below under their numbered names.
                    Dim saveasdialog As New SaveFileDialog
                    saveasdialog.Filter = "Results Image File | *.bmp"
                    saveasdialog.Title = "Choose the folder and file name"
                    saveasdialog.OverwritePrompt = False
                    ThisFolderName = System.Environment.CurrentDirectory

                    ' When the current directory exists, the dialog opens there with the default
                    ' name ProjectName & "FWAudit".
                    If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then

                        NewFolder = False
                        saveasdialog.InitialDirectory = System.Environment.CurrentDirectory()
                        saveasdialog.FileName = ProjectName & "FWAudit"
                    Else
                        NewFolder = True
                    End If

                    '
                    UserAction = saveasdialog.ShowDialog
                    '
                    If UserAction = Windows.Forms.DialogResult.Cancel Then
                        ' On cancel the progress form and document are dropped and the cursor is
                        ' restored before leaving the handler.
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
                    ElseIf UserAction = Windows.Forms.DialogResult.OK Then

                        'Get file name
                        ThisFolderName = My.Computer.FileSystem.GetParentPath(saveasdialog.FileName)
                        ' Strips the folder from the chosen path. For example,
                        ' "C:\Jobs\ProjFWAudit.bmp" gives "ProjFWAudit.bmp".
                        MainFileName = System.IO.Path.GetFileName(saveasdialog.FileName)
                        ' Removes the last four characters, the ".bmp" extension, so
                        ' "ProjFWAudit.bmp" becomes "ProjFWAudit", the base for names such as
                        ' "ProjFWAuditPg1.bmp".
                        MainFileName = Microsoft.VisualBasic.Left(MainFileName, Len(MainFileName) - 4)

                    End If
                    '
                    'Use modified print controller for print screen
                    pdoc = New Drawing.Printing.PrintDocument
                    ' A PreviewPrintController renders pages in memory rather than sending them to
                    ' a printer. It is kept in the shared ppc, which is cleared and reassigned
                    ' with every new document.
                    pdoc.PrintController = New Drawing.Printing.PreviewPrintController
                    ppc = pdoc.PrintController       'Use a print preview controller
                    pdoc.DefaultPageSettings.Landscape = True           'Formwork printed in landscape
                    '
                    'Get file path - UserAction 1 - You have clicked OK
                    '
                    If ThisFolderName = "" Then
                        UserAction = saveasdialog.ShowDialog
                        If UserAction = Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        Else
                            ProjectPath = My.Computer.FileSystem.GetParentPath(saveasdialog.FileName)
                        End If
                    Else
                    End If
                    If UserAction = Windows.Forms.DialogResult.Cancel Then Exit Sub

                    ' The chosen folder is the default output path; it may be replaced below by a
                    ' "New Folder" subfolder.
                    ProjectPath = ThisFolderName

                    ' NewFolder is True only when the starting directory did not exist, and in
                    ' that case the existing-file check is skipped.
                    If Not My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                        'Doesn't matter, a new folder will be created
                        NewFolder = True
                    Else
                        If NewFolder = False Then
                            ' The working directory moves to the output folder and is set back to
                            ' curdir once saving finishes.
                            My.Computer.FileSystem.CurrentDirectory = ThisFolderName
                            Dim filecol As Collections.ObjectModel.ReadOnlyCollection(Of String)
                            filecol = My.Computer.FileSystem.GetFiles(ThisFolderName)

                            If filecol.Count > 0 Then
                                Dim NewFile As String = MainFileName & "Pg1.bmp"
                                Dim PageCounter As Integer = 1
                                Dim NoofFiles As Integer = 0

                                Dim ExistCounter As Integer = 0
                                Dim FileExists As Boolean = False
                                Dim Ctr As Integer = 1
                                ' Checks only page numbers 1 to 40, counting in ExistCounter every
                                ' numbered page file already present, including ones after gaps.
                                Do
                                    If FileIO.FileSystem.FileExists(ThisFolderName & "\" & MainFileName & "Pg" & Ctr & ".bmp") Then
                                        FileExists = True
                                        ExistCounter = ExistCounter + 1
                                    End If
                                    Ctr = Ctr + 1
                                Loop Until Ctr > 40
                                If FileExists Then
                                    Dim Msg As String = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)
                                    If Msg = vbYes Then
                                        Dim searchicing As Boolean = True
                                        '
                                        While searchicing
                                            NewFile = ThisFolderName & "\" & MainFileName & "Pg" & PageCounter & ".bmp"
                                            If FileIO.FileSystem.FileExists(NewFile) Then
                                                FileIO.FileSystem.DeleteFile(NewFile)
                                                PageCounter = PageCounter + 1
                                                NoofFiles = NoofFiles + 1
                                            Else
                                                PageCounter = PageCounter + 1
                                                If NoofFiles >= ExistCounter Then
                                                    searchicing = False
                                                End If
                                            End If
                                        End While
                                        ProjectPath = ThisFolderName
                                    ElseIf Msg = vbNo Then
                                        ' When the user answers No, the new pages go into a "New
                                        ' Folder" subfolder of the chosen folder; CreateDirectory
                                        ' raises no error if that folder already exists.
                                        MsgBox("Files will be saved in a new folder, please rename folder once complete", MsgBoxStyle.OkOnly)
                                        'Create new folder
                                        My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\" & "New Folder")
                                        ProjectPath = ThisFolderName & "\" & "New Folder"
                                    End If
                                End If
                            End If
                        End If
                    End If
                    '
                    'Always save the file
                    AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                    AddHandler pdoc.EndPrint, AddressOf SaveImage
                    '
                    pdoc.Print()

                    RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                    RemoveHandler pdoc.EndPrint, AddressOf SaveImage
                    '
                    If SummaryPrint Then
                        PrintPageNoFile = 0
                        System.Environment.CurrentDirectory = curdir
                        pdoc.Dispose()
                    ElseIf FmwkAuditPrint Then
                        If FmwkAuditComplete Then
                            '
                            'Exit loop
                            PrintPageNoFile = 0
                            System.Environment.CurrentDirectory = curdir
                            If ppc IsNot Nothing Then
                                ppc = Nothing
                            End If
                            If pdoc IsNot Nothing Then
                                pdoc = Nothing
                            End If

                            System.GC.Collect()
                        Else
                            ' Each pass repeats the first setup with a new PrintDocument and
                            ' preview controller and prints again. Apart from an error, the loop
                            ' ends only when the printing routines set FmwkAuditComplete.
                            Do Until FmwkAuditComplete
                                If ppc IsNot Nothing Then
                                    ppc = Nothing
                                End If
                                If pdoc IsNot Nothing Then
                                    pdoc = Nothing
                                End If
                                ' References to the previous document and controller are dropped
                                ' and a collection is forced before the next document is built.
                                System.GC.Collect()

                                pdoc = New Drawing.Printing.PrintDocument
                                pdoc.PrintController = New Drawing.Printing.PreviewPrintController
                                ppc = pdoc.PrintController       'Use a print preview controller
                                pdoc.DefaultPageSettings.Landscape = True           'Formwork printed in landscape

                                AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                                AddHandler pdoc.EndPrint, AddressOf SaveImage

                                pdoc.Print()

                                RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                                RemoveHandler pdoc.EndPrint, AddressOf SaveImage

                                If FmwkAuditComplete Then
                                    XCount = XCount
                                    SaveXCount = SaveXCount


                                    PrintPageNoFile = 0
                                    System.Environment.CurrentDirectory = curdir
                                    pdoc.Dispose()

                                    ' Finished saving formwork audit files
                                    If MessageformForm IsNot Nothing Then
                                        MessageformForm.lblSubMessage2.Text = "Saving audit results complete"
                                        ' PageNoAudit started at 1, so one less than its value is
                                        ' reported as the number of saved pages.
                                        MessageformForm.lblSubMessage3.Text = "Total number of images/pages " & PageNoAudit - 1
                                        MessageformForm.Refresh()
                                    End If
                                End If
                            Loop

                        End If

                    End If
                End If
                ' The progress message form is hidden and closed after either print path finishes.
                If MessageformForm IsNot Nothing Then
                    MessageformForm.Cursor = Cursors.Arrow
                    MessageformForm.lblSubMessage.Visible = False
                    MessageformForm.lblSubMessage2.Visible = False
                    MessageformForm.BtnCancel.Visible = False
                    MessageformForm.Close()
                End If
            End If
        ElseIf CurrentForm = Common.CurrentFormEnum.CompositeSlabDesign Or CurrentForm = Common.CurrentFormEnum.CompositeAnalysisResults Then

        End If

        ' Normal exit: the cursor comes back, audit mode is cleared and the saved block index is
        ' put back.
        System.Windows.Forms.Application.DoEvents()
        Me.Cursor = Cursors.Arrow
        FmwkAuditPrint = False
        XCount = SaveXCount
        Me.Refresh()

        Exit Sub
ErrHandler:
        ' A cancel is recognised by the message text of the error number; any other error is
        ' shown, followed by a note that the project will be saved, and then SaveProject runs.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Me.Cursor = Cursors.Arrow
            FmwkAuditPrint = False
            XCount = SaveXCount
            System.Environment.CurrentDirectory = curdir
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    ''' <summary>
    ''' Returns to the input form, first asking whether moved prop positions should be kept, then
    ''' closing the related forms.
    ''' </summary>
    Private Sub BacktoFmwkInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BacktoFmwkInput.Click
        On Error GoTo ErrHandler
        Dim allcorrect As Boolean
        ' The prompt is asked only for prop moves made during this visit. MovePropsThisTime is
        ' cleared below, but an Exit Sub on Cancel leaves it set, so the next click asks again.
        If MovePropsThisTime Then
            If MoveProps Then
                allcorrect = True

                ' allcorrect stays True only if DesignOK is nonzero for every block from 1 to
                ' NoofBlocks.
                For X = 1 To NoofBlocks
                    If DesignOK(X) = 0 Then
                        allcorrect = False

                    End If
                Next

                If allcorrect And CanSavePropMove Then
                    ' MsgBox style 3 is Yes/No/Cancel; a result of 7 is No and 6 is Yes.
                    msg = MsgBox("Do you want to save the changed prop spans?", 3, "Obsatra JalroLia® Slab Designer™")
                    ' On No, every block's span data is copied back from the Prev arrays.
                    If msg = 7 Then
                        MoveProps = False
                        For I = 1 To NoofBlocks
                            SpansInBlock(I) = PrevNoofSpans(I)
                            For J = 1 To SpansInBlock(I)
                                BlockSpan(I, J) = PrevBlockSpan(I, J)
                                BlockSupportWidth(I, J) = PrevSupportWidth(I, J)
                                BlockBearing(I, J) = PrevBlockBearing(I, J)
                                BlockSlabDepth(I, J) = PrevSlabDepth(I, J)
                                OriginalSpanNo(I, J) = PrevOriginalSpanNo(I, J)
                                ' A block of n spans has n + 1 supports, so the last span also
                                ' restores index n + 1; for example, 3 spans restore support
                                ' widths and bearings 1 to 4.
                                If J = SpansInBlock(I) Then
                                    BlockSupportWidth(I, J + 1) = PrevSupportWidth(I, J + 1)
                                    BlockBearing(I, J + 1) = PrevBlockBearing(I, J + 1)
                                End If
                                ' Prop counts are indexed by the original span number, not by the
                                ' position in the block.
                                NoofProps(OriginalSpanNo(I, J)) = PrevNoofProps(OriginalSpanNo(I, J))
                            Next J
                        Next I
                    ElseIf msg = 6 Then
                        ' Yes keeps the moved props and marks them as saved.
                        MoveProps = True
                        SavedProps = True
                    ElseIf msg = vbCancel Then
                        Exit Sub
                    End If
                Else
                    ' An unsatisfactory design discards the moves whatever the answer, and Cancel
                    ' only stops the form from closing. When the design is satisfactory but
                    ' CanSavePropMove is False, nothing is asked and MoveProps stays as it was.
                    If Not allcorrect Then
                        msg = MsgBox("The prop changes will not be saved as design is unsatisfactory", vbOKCancel, "Obsatra JalroLia® Slab Designer™")
                        MoveProps = False
                        If msg = vbCancel Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            MovePropsThisTime = False

        End If
        '
        ZoomSpan = ""
        ' Related forms are closed and their shared references cleared so that later navigation
        ' creates them afresh.
        If Common.ChangePropPosForm IsNot Nothing Then
            Common.ChangePropPosForm.Close()
            Common.ChangePropPosForm = Nothing
        End If

        If Common.FormworkDesignForm IsNot Nothing Then
            Common.FormworkDesignForm.Close()
            Common.FormworkDesignForm = Nothing
        End If

        If Common.CompDesignForm IsNot Nothing Then
            Common.CompDesignForm.Close()
            Common.CompDesignForm = Nothing
        End If

        ' An existing input form is made visible and refreshed by calling its load routine
        ' directly; otherwise a new one is created and shown.
        If Common.FormworkInputForm Is Nothing Then
            FormworkInputForm = New FormworkInput
            Common.FormworkInputForm.Show()
        Else
            Common.FormworkInputForm.Visible = True
            Common.FormworkInputForm.FormworkInput_Load(Me, New System.EventArgs)

        End If
        Me.Close()

        ' Clearing the Initialize flags makes the design and analysis output forms set themselves
        ' up again when next opened.
        InitializeFormworkDesign = False

        If Common.FormworkAnalOutputForm IsNot Nothing Then
            Common.FormworkAnalOutputForm.Close()

        End If

        InitializeFormworkAnalOutput = False
        If SpanInformationForm.Visible Then
            SpanInformationForm.Hide()
        End If
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            'User chose Cancel.
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' Returns to the analysis output form for the current block, hides this form and redraws the
    ''' output with DrawOutputFmwk.
    ''' </summary>
    Private Sub BackToAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackToAnalysis.Click
        On Error GoTo ErrHandler

        ' The output form's buttons follow XCount: with 3 blocks, XCount 1 shows only Next, 3
        ' shows only Previous and 2 shows both; with one block they are left unchanged.
        If NoofBlocks > 1 Then
            If XCount = 1 Then
                FormworkAnalOutputForm.NextBlock.Visible = True
                FormworkAnalOutputForm.PreviousBlock.Visible = False
            ElseIf XCount = NoofBlocks Then
                FormworkAnalOutputForm.PreviousBlock.Visible = True
                FormworkAnalOutputForm.NextBlock.Visible = False
            Else
                FormworkAnalOutputForm.PreviousBlock.Visible = True
                FormworkAnalOutputForm.NextBlock.Visible = True
            End If
        End If

        FormworkDesignForm.Visible = False

        FormworkAnalOutputForm.Visible = True

        DrawOutputFmwk()

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            'User chose Cancel.
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    ''' <summary>
    ''' For example, NoofBlocks = 3 with XCount = 3 shows Previous only, and NoofBlocks = 1 hides
    ''' both buttons.
    ''' </summary>
    Public Sub ProcessPrevAndNext()
        ' Previous block only past the first block, next block only before the last.
        PrevBlock.Visible = NoofBlocks > 1 And XCount > 1
        NextBlock.Visible = NoofBlocks > 1 And XCount < NoofBlocks
    End Sub
    Private Sub PrevBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrevBlock.Click
        On Error GoTo ErrHandler

        ' Moves to the previous block and redesigns it; this stays at 1 or above because the
        ' button is hidden when XCount is 1.
        XCount = XCount - 1
        DesignFormwork()
        ProcessPrevAndNext()
        If NoofBlocks > 1 Then
            ' The block label is updated only when there is more than one block.
            lblCurrentBlock.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        End If

        ' When PrintFmwkDes is 0 the design form is shown with the caret at the start of txtDef(1)
        ' and nothing selected.
        If PrintFmwkDes = 0 Then
            FormworkDesignForm.Show()
            FormworkDesignForm.txtDef(1).Select()
            FormworkDesignForm.txtDef(1).SelectionStart = 0
            FormworkDesignForm.txtDef(1).SelectionLength = 0
        End If
        If XCount = 1 Then

        End If
        If XCount > 1 And XCount < NoofBlocks Then

        End If

        ' Sets the same visibility as ProcessPrevAndNext for any XCount from 1 to NoofBlocks, so
        ' at block 1 of 3 Previous is hidden and Next is shown.
        If XCount = 1 Then
            PrevBlock.Visible = False
            If NoofBlocks > 1 Then
                NextBlock.Visible = True
            End If

        ElseIf NoofBlocks > 1 Then
            PrevBlock.Visible = True
            If XCount = NoofBlocks Then
                NextBlock.Visible = False
            Else
                NextBlock.Visible = True
            End If
        End If

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            'User chose Cancel.
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    Private Sub NextBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextBlock.Click
        On Error GoTo ErrHandler

        ' Moves to the next block and redesigns it; this stays at NoofBlocks or below because the
        ' button is hidden on the last block.
        XCount = XCount + 1
        DesignFormwork()
        ProcessPrevAndNext()
        If NoofBlocks > 1 Then
            lblCurrentBlock.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        End If


        If PrintFmwkDes = 0 Then
            FormworkDesignForm.Show()
            FormworkDesignForm.txtDef(1).Select()
            FormworkDesignForm.txtDef(1).SelectionStart = 0
            FormworkDesignForm.txtDef(1).SelectionLength = 0
        End If
        If XCount = NoofBlocks Then

        End If
        If XCount > 1 And XCount < NoofBlocks Then

        End If
        ' After the increment XCount is at least 2, so Previous is always shown when there are
        ' several blocks, while Next hides on the last one.
        If XCount = NoofBlocks Then
            NextBlock.Visible = False
        Else
            NextBlock.Visible = True
        End If
        If NoofBlocks > 1 Then
            PrevBlock.Visible = True
        End If

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            'User chose Cancel.
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    Private Sub Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help.Click
        ' HelpForm reads these shared values for the file to load and the title to show.
        ThisHelpFile = "FmwkDesHelp.rtf"
        ThisTitle = "Formwork design results help tips"
        HelpForm.Show()
    End Sub

    Private Sub _txtDef_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDef_1.TextChanged

    End Sub

    Private Sub _txtDef_1_Click(sender As Object, e As EventArgs) Handles _txtDef_1.Click
    End Sub
End Class
