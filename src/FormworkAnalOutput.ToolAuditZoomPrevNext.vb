' Handles the audit output, zoom, block stepping and return-to-spans commands of the formwork
' results window, all working through shared module-level state such as XCount, NoofBlocks,
' CurrentForm and the print flags. The audit command asks for print options, then either hands
' printer or preview output to ChoosingFmwkAuditForms, or renders pages through a PrintDocument
' whose page and end-print handlers come from SpanInputCheck and whose page files are named
' MainFileName plus PgN.bmp. Previous and next move XCount one block at a time and redraw through
' DrawOutputFmwk. Returning to spans can restore the saved prop layout before closing this form
' and going back to span input. Most handlers share one error path that ends by saving the
' project.
Partial Public Class FormworkAnalOutput
    Inherits System.Windows.Forms.Form

#Region "Margin"
    ''' <summary>
    ''' Runs the audit output for whichever view is current; the formwork and composite paths both
    ''' use the PrintOptions dialog, and XCount is saved here so the normal exit path can put it
    ''' back.
    ''' </summary>
    Private Sub toolAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolAudit.Click
        On Error GoTo Err_Handler
        InitializePrintOptions = False
        Dim ThisForm As New PrintOptions
        Dim SaveXCount As Integer
        SaveXCount = XCount
        ' Lets pending window messages run before the long output work begins.
        Application.DoEvents()

        'Zoom image before output to printer/print preview.
        FmwkAuditPrint = True
        ' These flags and counters are reset for a fresh run; FmwkAuditComplete is what ends the
        ' file-output loop further down, and PageNoAudit starting at 1 is why the final page total
        ' is shown as PageNoAudit - 1.
        FmwkAuditComplete = False
        PageNoAudit = 1
        ThisXCount = 0
        InputOnly = False
        SummaryPrint = False
        PrintPageNo = 0

        Me.Cursor = Cursors.WaitCursor

        If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
            'Prepare the formwork report
            'Show printoptions form- select between printer and preview
            Dim AllSpans As New ListViewItem

            ' With several blocks the list gets a checked All entry followed by one entry per
            ' block, so 3 blocks give All, Block of spans 1, Block of spans 2 and Block of spans
            ' 3; with one block check boxes are turned off and the single entry needs no choice.
            If NoofBlocks > 1 Then
                AllSpans.Text = "All"
                AllSpans.Checked = True

                ThisForm.listviewSpans.Items.Add(AllSpans)
                For i = 1 To NoofBlocks
                    Dim LVI As New ListViewItem
                    LVI.Text = "Block of spans " & i
                    ThisForm.listviewSpans.Items.Add(LVI)
                Next
            Else
                ThisForm.listviewSpans.CheckBoxes = False
                AllSpans.Text = "1 Block Only"
                ThisForm.listviewSpans.Items.Add(AllSpans)
            End If

            ' The dialog is modal, so PrintOptionOK and PrinterOptions are read only after it has
            ' closed.
            ThisForm.ShowDialog()
            If PrintOptionOK = True Then
                Me.Cursor = Cursors.WaitCursor
                Dim controlfprinting As Boolean
                controlfprinting = True
                ' Printer and preview output are handed to ChoosingFmwkAuditForms, while
                ' PrintToFile is handled in the next branch by rendering pages through a
                ' PrintDocument.
                If PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview Or PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter Then
                    Printer.KillDoc()
                    ' controlfprinting is cleared after the first call, so the body runs at most
                    ' once; a ThisCancel that is already set skips the call, and ThisCancel is
                    ' cleared afterwards so the next run starts uncancelled.
                    Do
                        System.Windows.Forms.Application.DoEvents()
                        If ThisCancel = True Then
                            Exit Do
                        Else
                            ChoosingFmwkAuditForms()
                            controlfprinting = False
                        End If
                    Loop Until Not controlfprinting
                    ThisCancel = False
                ElseIf PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToFile Then
                    Dim NextPage As Boolean
                    NextPage = False
                    initializeprintdocument = False
                    If pdoc Is Nothing = False Then pdoc = Nothing

                    ' File page numbering starts at page 1, and the line position and new-page
                    ' flag are reset before any print handler runs.
                    PrintPageNoFile = 1
                    PrintLineFile = 2100
                    ThisNewPage = False

                    Dim CurrentFolder As String

                    ' The working folder is captured here because it is switched to the output
                    ' folder below and set back when the audit completes.
                    CurrentFolder = System.Environment.CurrentDirectory

                    Dim FileManagerDialog1 As New SaveFileDialog

                    FileManagerDialog1.Filter = "Results Image File | *.bmp"
                    FileManagerDialog1.Title = "Choose the folder and file name"
                    ' The dialog does not warn about overwriting; instead, existing page files
                    ' built from the chosen name are checked further down.
                    FileManagerDialog1.OverwritePrompt = False

                    ThisFolderName = System.Environment.CurrentDirectory

                    ' The name is prefilled as ProjectName followed by FWAudit only when the
                    ' current directory exists; otherwise NextPage is set, which later skips the
                    ' existing-file check.
                    If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                        NextPage = False
                        FileManagerDialog1.InitialDirectory = System.Environment.CurrentDirectory
                        FileManagerDialog1.FileName = ProjectName & "FWAudit"
                    Else
                        NextPage = True
                    End If

                    UserAction = FileManagerDialog1.ShowDialog
                    ' Cancelling tears down any progress message form and the PrintDocument and
                    ' leaves without printing.
                    If UserAction = DialogResult.Cancel Then
                        InitializeMessageForm = False

                        If MessageformForm Is Nothing = False Then
                            MessageformForm.Close()
                            MessageformForm = Nothing
                        End If
                        If pdoc Is Nothing = False Then
                            pdoc = Nothing
                        End If
                        Me.Cursor = Cursors.Arrow
                        Me.Refresh()
                        Exit Sub
                    ElseIf UserAction = DialogResult.OK Then
                        ThisFolderName = My.Computer.FileSystem.GetParentPath(FileManagerDialog1.FileName)
                        ' The folder part and its separator are cut off, then the last four
                        ' characters are dropped as the ".bmp" extension. For example,
                        ' "C:\Jobs\ProjFWAudit.bmp" in "C:\Jobs" gives the name "ProjFWAudit.bmp"
                        ' (15 characters) and Left keeps 15 - 4 = 11 ("ProjFWAudit").
                        MainFileName = System.IO.Path.GetFileName(FileManagerDialog1.FileName)
                        MainFileName = Microsoft.VisualBasic.Left(MainFileName, Len(MainFileName) - 4)
                    End If

                    ' PreviewPrintController makes Print render pages in memory instead of sending
                    ' them to a printer, so they can be taken by the SpanInputCheck handlers
                    ' attached below; ppc keeps a reference to that controller.
                    pdoc = New System.Drawing.Printing.PrintDocument

                    pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                    ppc = pdoc.PrintController

                    pdoc.DefaultPageSettings.Landscape = True
                    If ThisFolderName = "" Then
                        UserAction = FileManagerDialog1.ShowDialog
                        If UserAction = DialogResult.Cancel Then
                            Exit Sub
                        End If

                        ProjectPath = My.Computer.FileSystem.GetParentPath(FileManagerDialog1.FileName)
                    Else

                    End If

                    If UserAction = DialogResult.Cancel Then
                        Exit Sub
                    End If

                    ProjectPath = ThisFolderName

                    ' The overwrite check runs only when the folder exists and NextPage is still
                    ' False.
                    If (My.Computer.FileSystem.DirectoryExists(ThisFolderName) = False) Then
                        NextPage = True
                    Else
                        If NextPage = False Then
                            'This checks if there is any flies within this user defined folder, if there are, a save as will be undertaken if the user wishes to save the currently designed steelwork to that location.
                            My.Computer.FileSystem.CurrentDirectory = ThisFolderName

                            Dim myFiles As Collections.ObjectModel.ReadOnlyCollection(Of String)
                            myFiles = My.Computer.FileSystem.GetFiles(ThisFolderName)
                            If myFiles.Count > 0 Then
                                Dim CheckFName As String
                                CheckFName = MainFileName & "Pg1.bmp"
                                Dim FilePg As Integer
                                FilePg = 1
                                Dim Count As Integer
                                Dim Totalfiles As Integer
                                Totalfiles = 0
                                Dim FilesExist As Boolean
                                FilesExist = False
                                Dim NewCount As Integer
                                ' Only pages 1 to 40 are probed, so page files numbered above 40
                                ' are neither counted nor able to raise the overwrite question.
                                For NewCount = 1 To 40
                                    Dim CompFileName As String
                                    CompFileName = ThisFolderName & "\" & MainFileName & "Pg" & NewCount & ".bmp"
                                    If Microsoft.VisualBasic.FileIO.FileSystem.FileExists(CompFileName) Then
                                        FilesExist = True
                                        Totalfiles = Totalfiles + 1
                                    End If
                                Next NewCount

                                If FilesExist = True Then
                                    Dim msgBRes As String
                                    ' Yes deletes the existing page files so this run replaces
                                    ' them; No keeps them and points ProjectPath at a New Folder
                                    ' subfolder instead.
                                    msgBRes = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)

                                    If msgBRes = vbYes Then

                                        Count = 0
                                        Dim DoClose1 As Boolean
                                        Dim FindFile As String
                                        DoClose1 = True
                                        ' This walks upward from Pg1, deleting each page that
                                        ' exists. It stops at the first missing number after at
                                        ' least as many files have been deleted as were counted. For
                                        ' example, with Pg1, Pg2 and Pg5 present, Totalfiles is 3:
                                        ' pages 1, 2 and 5 are deleted, and the loop stops when
                                        ' Pg6 is missing.
                                        While DoClose1 = True
                                            'Which filename is it?
                                            FindFile = ThisFolderName & "\" & MainFileName & "Pg" & FilePg & ".bmp"
                                            If Microsoft.VisualBasic.FileIO.FileSystem.FileExists(FindFile) Then
                                                'delete file
                                                Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(FindFile)
                                                'Check filename and then delete until no more filenames associated.
                                                FilePg = FilePg + 1
                                                Count = Count + 1
                                            Else
                                                FilePg = FilePg + 1
                                                If Count >= Totalfiles Then DoClose1 = False
                                            End If
                                        End While

                                        ProjectPath = ThisFolderName

                                    ElseIf msgBRes = vbNo Then
                                        'FOLDER IS CREATED AND PICTURES ARE SAVED TO THAT FOLDER.
                                        MsgBox("Files will be saved in a new folder, please rename folder once complete")
                                        My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\New Folder")
                                        ProjectPath = ThisFolderName & "\New Folder"
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' The page and end-print handlers are attached just for this Print call and
                    ' removed right after, so a later attach in the loop below does not make them
                    ' fire twice.
                    AddHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
                    AddHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage

                    pdoc.Print()

                    RemoveHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
                    RemoveHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage

                    ' SummaryPrint was cleared at entry, so this branch is taken only when a print
                    ' handler sets it during Print.
                    If SummaryPrint = True Then

                        PrintPageNoFile = 0
                        System.Environment.CurrentDirectory = CurrentFolder

                        pdoc.Dispose()
                    ElseIf FmwkAuditPrint = True Then
                        ' If one Print call finished the audit, references are dropped and memory
                        ' is collected; otherwise the loop below keeps printing with a fresh
                        ' PrintDocument on each pass.
                        If FmwkAuditComplete = True Then
                            PrintPageNoFile = 0
                            System.Environment.CurrentDirectory = CurrentFolder

                            If ppc Is Nothing = False Then ppc = Nothing
                            If pdoc Is Nothing = False Then pdoc = Nothing
                            GC.Collect()
                        Else
                            ' Each pass builds a new landscape PrintDocument with its own
                            ' PreviewPrintController, so one long audit is split over several
                            ' print jobs; the loop ends only once the handlers set
                            ' FmwkAuditComplete, and the previous pass's document is released and
                            ' collected first.
                            Do While FmwkAuditComplete = False
                                If ppc Is Nothing = False Then ppc = Nothing
                                If pdoc Is Nothing = False Then pdoc = Nothing
                                GC.Collect()
                                pdoc = New System.Drawing.Printing.PrintDocument

                                pdoc.PrintController = New System.Drawing.Printing.PreviewPrintController
                                ppc = pdoc.PrintController
                                pdoc.DefaultPageSettings.Landscape = True

                                AddHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
                                AddHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage

                                pdoc.Print()

                                RemoveHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
                                RemoveHandler pdoc.EndPrint, AddressOf SpanInputCheck.SaveImage

                                If FmwkAuditComplete = True Then
                                    'Go back to the existing Xcount, where we were before
                                    XCount = XCount
                                    SaveXCount = SaveXCount
                                    PrintPageNoFile = 0
                                    System.Environment.CurrentDirectory = CurrentFolder
                                    pdoc.Dispose()
                                    If MessageformForm Is Nothing = False Then
                                        MessageformForm.lblSubMessage2.Text = "Saving audit results complete"
                                        ' PageNoAudit started at 1, so a counter that has reached
                                        ' 7 is reported as 6 images.
                                        MessageformForm.lblSubMessage3.Text = "Total number of images/pages " & PageNoAudit - 1
                                        MessageformForm.Refresh()
                                    End If
                                    Exit Do
                                End If
                            Loop
                        End If
                    End If
                End If
                ' Any progress message form is hidden and closed, whichever output route was
                ' taken.
                If MessageformForm Is Nothing = False Then
                    MessageformForm.Cursor = Cursors.Arrow
                    MessageformForm.lblSubMessage.Visible = False
                    MessageformForm.lblSubMessage2.Visible = False
                    MessageformForm.BtnCancel.Visible = False
                    MessageformForm.Close()
                End If
            End If
        ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Or
               CurrentForm = CurrentFormEnum.CompositeAnalysisResults Then
            ' The composite path rebuilds images and reruns the slab design before showing the
            ' options dialog; CurrentForm is set to CompositeSlabDesign even when entered from the
            ' composite results view.
            PrepareImages()
            toolItemClosed = False
            CurrentForm = CurrentFormEnum.CompositeSlabDesign
            Application.DoEvents()

            ' A DesignStandard of "AS" runs SlabDesignAS; any other value runs SlabDesignBS.
            If DesignStandard = "AS" Then
                SlabDesignAS()
            Else
                SlabDesignBS()
            End If

            ConfigureToolbar()
            Me.Refresh()
            Application.DoEvents()
            ThisForm.ShowDialog()
            If PrintOptionOK = True Then
                PrintingCompSlabAudit()
            End If
        End If
        Application.DoEvents()
        Me.Cursor = Cursors.Arrow
        FmwkAuditPrint = False

        ' Puts back the block index saved at entry, undoing any change to XCount made while output
        ' ran.
        XCount = SaveXCount
        Me.Refresh()
        Exit Sub
Err_Handler:
        ' The error is matched by its message text: the cancel message ends the handler quietly,
        ' while any other error is shown to the user, followed by a notice, and the project is
        ' then saved through SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
        SaveProject()
    End Sub

    Private Sub toolZoomSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo Err_Handler

        Exit Sub
Err_Handler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
        SaveProject()
    End Sub

    Private Sub toolZoomAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo Err_Handler
        ' Clears the zoom selection, rebuilds the zoom image, reruns the design for the current
        ' standard and then refreshes the toolbar.
        ZoomSpan = ""
        PrepareZoomImage()

        If DesignStandard = "AS" Then
            SlabDesignAS()
        Else
            SlabDesignBS()
        End If

        ConfigureToolbar()

        Exit Sub
Err_Handler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
        SaveProject()
    End Sub

    ''' <summary>
    ''' Blinks the formwork mode label by flipping its visibility on every tick while the formwork
    ''' results view is current.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
            TimerCounter = TimerCounter + 1
            labelFormworkMode.Visible = Not (labelFormworkMode.Visible)
            ' The stop test is for equality, so it relies on TimerCounter being below 10 when the
            ' timer starts; from 0 the label is toggled ten times and the timer is then switched
            ' off.
            If TimerCounter = 10 Then
                Timer1.Enabled = False
            End If
        Else
            ' Leaving the formwork results view stops the timer at once, whatever the count.
            Timer1.Enabled = False
        End If
    End Sub

#End Region

    Private Sub toolFormworkInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ValEventArgs As New ValidateEventArgs

        On Error GoTo Err_Handler
        ' This form's name and the target form name are packed into ValidateEventArgs, and the
        ' checking and any form switch are left to ValidateSpanInfo.
        ValEventArgs.FormName = "FormworkAnalOutput"
        ValEventArgs.OpenForm = "Formwork"
        ValidateSpanInfo(Me, ValEventArgs)
        Exit Sub
Err_Handler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
        SaveProject()
    End Sub
    ''' <summary>
    ''' Steps back one block; there is no lower bound check here, so it relies on PreviousBlock
    ''' being hidden at block 1.
    ''' </summary>
    Private Sub toolPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo Err_Handler
        ' Any open prop-position form is closed before the shown block changes.
        If ChangePropPosForm Is Nothing = False Then
            ChangePropPosForm.Close()
            ChangePropPosForm = Nothing
        End If

        XCount = XCount - 1
        DrawOutputFmwk()
        ' Example with 3 blocks at block 2: XCount becomes 1, Next is shown, Previous is hidden
        ' and the label reads Current Block: 1 of (3). With a single block the buttons are left as
        ' they are.
        If NoofBlocks > 1 Then
            If XCount = 1 Then
                NextBlock.Visible = True
                PreviousBlock.Visible = False
            End If
            If XCount > 1 Then
                NextBlock.Visible = True
            End If
        End If
        lblCurrentSpan.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        Exit Sub
Err_Handler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
        SaveProject()
    End Sub

    Private Sub toolNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo Err_Handler
        If ChangePropPosForm Is Nothing = False Then
            ChangePropPosForm.Close()
            ChangePropPosForm = Nothing
        End If
        ' Stepping forward always shows Previous, and reaching the last block hides Next; with 3
        ' blocks, going from 2 to 3 hides Next.
        XCount = XCount + 1
        PreviousBlock.Visible = True
        If XCount = NoofBlocks Then
            NextBlock.Visible = False
        End If
        DrawOutputFmwk()
        lblCurrentSpan.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"

        Exit Sub
Err_Handler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
        SaveProject()
    End Sub

    ''' <summary>
    ''' Before going back to span input, settles whether props moved in this session are kept or
    ''' rolled back to the saved previous layout.
    ''' </summary>
    Private Sub BacktoSpans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BacktoSpans.Click
        On Error GoTo Err_Handler

        If MovePropsThisTime = True Then
            If MoveProps = True Then
                Dim ok As Boolean
                ok = True

                ' The design counts as satisfactory only if no block has a DesignOK value of 0.
                For i = 1 To NoofBlocks
                    If DesignOK(i) = 0 Then
                        ok = False
                    End If
                Next i

                ' Button style 3 asks Yes, No or Cancel, and only when every block passed and
                ' CanSavePropMove is set; if the blocks passed but CanSavePropMove is False,
                ' nothing is asked and MoveProps keeps its value.
                If ok = True And CanSavePropMove = True Then
                    msg = MsgBox("Do you want to save the changed prop spans?", 3, "Obsatra JalroLia® Slab Designer™")
                    'yes-6
                    'no-7
                    'cancel-2
                    If msg = vbNo Then
                        'set prop pos rather to previous
                        MoveProps = False
                        ' The span count of each block is restored first because it bounds the
                        ' inner loop. A block has one more support than spans, so on the last span
                        ' the entries at S + 1 are copied too; 3 spans restore supports 1 to 4.
                        ' OriginalSpanNo is restored before it indexes NoofProps.
                        For X As Integer = 1 To NoofBlocks
                            SpansInBlock(X) = PrevNoofSpans(X)
                            For S As Integer = 1 To SpansInBlock(X)
                                BlockSpan(X, S) = PrevBlockSpan(X, S)
                                BlockSupportWidth(X, S) = PrevSupportWidth(X, S)
                                BlockBearing(X, S) = PrevBlockBearing(X, S)
                                BlockSlabDepth(X, S) = PrevSlabDepth(X, S)
                                OriginalSpanNo(X, S) = PrevOriginalSpanNo(X, S)
                                If S = SpansInBlock(X) Then
                                    BlockSupportWidth(X, S + 1) = PrevSupportWidth(X, S + 1)
                                    BlockBearing(X, S + 1) = PrevBlockBearing(X, S + 1)
                                End If
                                NoofProps(OriginalSpanNo(X, S)) = PrevNoofProps(OriginalSpanNo(X, S))
                            Next S
                        Next X
                    ElseIf msg = vbYes Then
                        MoveProps = True
                        SavedProps = True
                    ElseIf msg = vbCancel Then
                        ' Cancel leaves this form open with MovePropsThisTime still set, so the
                        ' question is asked again next time.
                        Exit Sub
                    End If
                Else
                    If ok = False Then
                        ' MoveProps is cleared before the Cancel check, so even on Cancel the
                        ' moved props are marked as not kept while the form stays open.
                        msg = MsgBox("The prop changes will not be saved as design is unsatisfactory", vbOKCancel, "Obsatra JalroLia® Slab Designer™")
                        MoveProps = False
                        If msg = vbCancel Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Cleared once the question has been handled, so a later return does not ask it again.
            MovePropsThisTime = False
        End If

        ' ThisExit runs before the span input form is shown and this form is closed; the init flag
        ' is cleared after the close, then span input is refreshed and ReturnSpanInput runs.
        ThisExit()
        toolItemClosed = False
        If Not toolItemClosed Then SpanInformationForm.Visible = True
        FormworkAnalOutputForm.Close()
        InitializeFormworkAnalOutput = False

        If NoofSpans = 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 Or
            NoofSpans > 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And NegReoCentre(2) > 0 And ConcStrength(NoofSpans) > 0 And ConcDens(NoofSpans) > 0 And NegReoCentre(NoofSpans) > 0 Then
        Else

        End If

        SpanInformationForm.Refresh()
        ReturnSpanInput()
        Exit Sub
Err_Handler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
        SaveProject()
    End Sub


End Class
