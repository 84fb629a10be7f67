' Toolbar and timer handlers for the composite analysis output form. They produce the composite
' slab audit for preview, printer or a numbered series of bitmap files; zoom the results to one
' span or to all spans; blink the formwork mode label; open formwork input through validation; and
' return to span input, keeping or undoing prop moves. Each redraw follows the same order:
' PrepareImages or PrepareZoomImage, then SlabDesignAS or SlabDesignBS according to
' DesignStandard, then ConfigureToolbar. The handlers share module-level state such as
' CurrentForm, NoofSpans, pdoc, ppc and the audit flags. In the bitmap path, pdoc_PrintPage and
' SaveImage are attached to a PrintDocument for one Print call and detached after it, and printing
' repeats until CompAuditComplete becomes True. Each error handler returns silently when the error
' text is "Cancel was selected."; otherwise it shows the error and calls SaveProject.
Partial Public Class CompAnalOutput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the composite design and composite results views produce an audit. The formwork results
    ''' branch is empty, so from that view the click only cycles DoEvents and resets the cursor and
    ''' audit flag.
    ''' </summary>
    Private Sub toolAudit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolAudit.Click
        On Error GoTo ErrorHandler
        ' The starting working directory is kept so the error handler can restore it, because the
        ' file path below changes the current directory to the chosen folder.
        Dim StartDir As String = Environment.CurrentDirectory

        InitializePrintOptions = False

        ' The options dialog is created here but shown only after the results have been redrawn.
        ' PrintOptionOK and PrinterOptions are read once it closes.
        Dim PrintOptionsForm As New PrintOptions
        Application.DoEvents()
        ' The flags are set before any drawing. CompAuditPrint marks this run as an audit,
        ' CompAuditComplete is cleared so the file loop below keeps printing until something sets
        ' it, and PageNoAudit restarts at 1.
        CompAuditPrint = True
        CompAuditComplete = False
        PageNoAudit = 1

        InputOnly = False
        SummaryPrint = False
        PrintPageNo = 0
        Me.Cursor = Cursors.WaitCursor

        If CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
        ElseIf CurrentForm = CurrentFormEnum.CompositeSlabDesign Or CurrentForm = CurrentFormEnum.CompositeAnalysisResults Then
            ' Both composite views are forced to the design view before the redraw, so the audit
            ' is always drawn from CompositeSlabDesign.
            PrepareImages()
            toolItemClosed = False
            CurrentForm = CurrentFormEnum.CompositeSlabDesign
            With Me
                CompDesignButton.Visible = False
                Application.DoEvents()
                TabResults.Visible = True



                If DesignStandard = "AS" Then
                    SlabDesignAS()
                Else
                    SlabDesignBS()
                End If
                ConfigureToolbar()

                .Refresh()
                Application.DoEvents()

                PrintOptionsForm.ShowDialog()

                If PrintOptionOK Then
                    Dim FirstTime As Boolean = True

                    ' Preview and printer share one path. KillDoc clears any pending Printer
                    ' document, and the duplex mode is copied only when the user chose something
                    ' other than Default, so the printer keeps its own setting otherwise.
                    If PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview Or PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter Then
                        Printer.KillDoc()
                        If PrinterOptions.Duplex <> System.Drawing.Printing.Duplex.Default Then
                            Printer.Duplex = PrinterOptions.Duplex
                        End If
                        Printer.PrintAction = PrinterOptions.PrintAction

                        ' FirstTime is cleared before the Loop While test, so
                        ' PrintingCompSlabAudit runs exactly once per click.
                        Do
                            PrintingCompSlabAudit()
                            FirstTime = False

                        Loop While FirstTime = True
                        SpanInputCheck.ThisCancel = False

                    ElseIf PrinterOptions.PrintAction = System.Drawing.Printing.PrintAction.PrintToFile Then
                        ' The file path renders pages through a PreviewPrintController instead of
                        ' a printer, and the PrintPage and EndPrint handlers attached below
                        ' receive them. The page counters are reset here, before the save dialog
                        ' is shown.
                        initializeprintdocument = False
                        If Not pdoc Is Nothing Then
                            pdoc = Nothing
                        End If
                        Dim ProjNameFIleNameIdentical As Boolean = False
                        PrintPageNoFile = 1
                        PrintLineFile = 10000
                        ThisNewPage = False
                        Dim Path As String = Environment.CurrentDirectory
                        Dim dlg As New SaveFileDialog()
                        dlg.Filter = "Results Image File | *.bmp"
                        dlg.Title = "Choose the folder and file name"
                        dlg.OverwritePrompt = False
                        ThisFolderName = Environment.CurrentDirectory
                        ' The dialog starts in the current directory with the name ProjectName
                        ' followed by "CMAudit". If that directory does not exist,
                        ' ProjNameFIleNameIdentical is set True, which later skips the overwrite
                        ' check.
                        If My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                            ProjNameFIleNameIdentical = False
                            dlg.InitialDirectory = Environment.CurrentDirectory
                            dlg.FileName = ProjectName & "CMAudit"
                        Else
                            ProjNameFIleNameIdentical = True
                        End If

                        UserAction = dlg.ShowDialog()

                        ' A cancelled dialog closes any message form, drops the document and
                        ' leaves at once, before anything is rendered.
                        If UserAction = DialogResult.Cancel Then
                            InitializeMessageForm = False
                            If Not MessageformForm Is Nothing Then
                                MessageformForm.Close()
                                MessageformForm = Nothing
                            End If
                            If Not pdoc Is Nothing Then
                                pdoc = Nothing
                            End If
                            Me.Cursor = Cursors.Arrow
                            Me.Refresh()
                            Exit Sub
                        ElseIf UserAction = DialogResult.OK Then
                            ' The parent folder of the chosen file becomes ThisFolderName. It is
                            ' both the target ProjectPath and the folder searched for existing
                            ' pages.
                            ThisFolderName = My.Computer.FileSystem.GetParentPath(dlg.FileName)
                            ' Folder and extension are stripped from the chosen path:
                            ' "C:\Jobs\ProjCMAudit.bmp" with parent "C:\Jobs" keeps the name
                            ' "ProjCMAudit.bmp", then Left 15-4 = 11 gives "ProjCMAudit".
                            MainFileName = System.IO.Path.GetFileName(dlg.FileName)
                            MainFileName = Microsoft.VisualBasic.Left(MainFileName, Len(MainFileName) - 4)
                        End If

                        ' A fresh document is built for the first pass. ppc keeps the controller
                        ' typed as PreviewPrintController, and every page is laid out in
                        ' landscape.
                        pdoc = New Drawing.Printing.PrintDocument()

                        pdoc.PrintController = New Drawing.Printing.PreviewPrintController
                        ppc = CType(pdoc.PrintController, System.Drawing.Printing.PreviewPrintController)

                        pdoc.DefaultPageSettings.Landscape = True

                        ' If no folder came back from the first dialog, the dialog is shown again.
                        ' ProjectPath is still overwritten with ThisFolderName just after this
                        ' block.
                        If ThisFolderName = "" Then
                            UserAction = dlg.ShowDialog()
                            If UserAction = DialogResult.Cancel Then
                                Exit Sub
                            End If
                            ProjectPath = My.Computer.FileSystem.GetParentPath(dlg.FileName)

                        Else
                        End If
                        If UserAction = DialogResult.Cancel Then
                            Exit Sub
                        End If
                        ProjectPath = ThisFolderName
                        If Not My.Computer.FileSystem.DirectoryExists(ThisFolderName) Then
                            ProjNameFIleNameIdentical = True
                        Else
                            ' The overwrite check looks for names of the form MainFileName & "Pg"
                            ' & n & ".bmp" for n from 1 to 40 and counts the hits. For example, if
                            ' Pg1, Pg2 and Pg5 exist, ExistNo is 3.
                            If ProjNameFIleNameIdentical = False Then
                                My.Computer.FileSystem.CurrentDirectory = ThisFolderName
                                Dim FileColl As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(ThisFolderName)
                                If FileColl.Count > 0 Then
                                    Dim FilePathName As String = MainFileName + "Pg1.bmp"
                                    Dim FirstNo As Integer = 1
                                    Dim DelFileNo As Integer = 0
                                    Dim ExistNo As Integer = 0
                                    Dim FileExist As Boolean = False
                                    For counter As Integer = 1 To 40
                                        If (My.Computer.FileSystem.FileExists(ThisFolderName + "\" + MainFileName & "Pg" & counter & ".bmp")) Then
                                            FileExist = True
                                            ExistNo = ExistNo + 1
                                        End If
                                    Next counter
                                    If FileExist Then
                                        Dim UserInp As String = MsgBox("This file already exists, do you want to overwrite?", MsgBoxStyle.YesNo)
                                        If UserInp = vbYes Then
                                            Dim FirstTime2 As Boolean = True
                                            ' Files are deleted upward from Pg1, and the loop
                                            ' stops at the first missing number reached after
                                            ' DelFileNo has caught up with ExistNo. With Pg1, Pg2
                                            ' and Pg5: Pg1 and Pg2 are deleted (count 2); Pg3 and
                                            ' Pg4 are missing but 2 < 3; Pg5 is deleted (count 3);
                                            ' at Pg6 the loop stops.
                                            Do While FirstTime2
                                                FilePathName = ThisFolderName + "\" + MainFileName & "Pg" & FirstNo & ".bmp"
                                                If (My.Computer.FileSystem.FileExists(FilePathName)) Then
                                                    My.Computer.FileSystem.DeleteFile(FilePathName)
                                                    FirstNo = FirstNo + 1
                                                    DelFileNo = DelFileNo + 1
                                                Else
                                                    FirstNo = FirstNo + 1
                                                    If DelFileNo >= ExistNo Then
                                                        FirstTime2 = False
                                                    End If
                                                End If
                                            Loop

                                            ProjectPath = ThisFolderName
                                        ElseIf UserInp = vbNo Then
                                            ' Answering No leaves the existing pages untouched and
                                            ' sends the output to a "New Folder" subfolder of the
                                            ' chosen folder.
                                            MsgBox("Files will be saved in a new folder, please rename folder once complete")
                                            My.Computer.FileSystem.CreateDirectory(ThisFolderName & "\New Folder")
                                            ProjectPath = ThisFolderName & "\New Folder"
                                        End If
                                    End If

                                End If

                            End If
                        End If
                        ' The handlers are attached for this single Print call and removed
                        ' straight after it, so the next document built below does not receive
                        ' them twice.
                        AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                        AddHandler pdoc.EndPrint, AddressOf SaveImage
                        pdoc.Print()
                        RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                        RemoveHandler pdoc.EndPrint, AddressOf SaveImage
                        ' SummaryPrint was cleared at the start of this click, so this branch is
                        ' taken only if something run during Print has set it.
                        If SummaryPrint Then
                            PrintPageNoFile = 0
                            Environment.CurrentDirectory = Path
                            pdoc.Dispose()
                        ElseIf CompAuditPrint Then
                            ' If the audit finished in one Print call, the page file counter is
                            ' reset, the working directory is restored from Path, and the
                            ' controller and document are released.
                            If CompAuditComplete Then
                                PrintPageNoFile = 0
                                Environment.CurrentDirectory = Path
                                If Not ppc Is Nothing Then ppc = Nothing
                                If Not pdoc Is Nothing Then
                                    pdoc.Dispose()
                                    pdoc = Nothing
                                End If
                                GC.Collect()
                            Else
                                ' Otherwise each pass builds a new landscape PrintDocument with
                                ' its own preview controller and handlers, then prints again.
                                ' Nothing in this loop advances the audit itself, so it ends only
                                ' when the PrintPage or EndPrint handlers set CompAuditComplete.
                                Do While CompAuditComplete = False
                                    If Not ppc Is Nothing Then ppc = Nothing
                                    If Not pdoc Is Nothing Then pdoc.Dispose()
                                    pdoc.Dispose()
                                    GC.Collect()
                                    pdoc = New Drawing.Printing.PrintDocument
                                    pdoc.Dispose()
                                    pdoc.PrintController = New Drawing.Printing.PreviewPrintController
                                    ppc = CType(pdoc.PrintController, System.Drawing.Printing.PreviewPrintController)
                                    pdoc.DefaultPageSettings.Landscape = True
                                    AddHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                                    AddHandler pdoc.EndPrint, AddressOf SaveImage
                                    pdoc.Print()
                                    ppc = Nothing
                                    pdoc.Dispose()
                                    RemoveHandler pdoc.PrintPage, AddressOf pdoc_PrintPage
                                    RemoveHandler pdoc.EndPrint, AddressOf SaveImage
                                    If CompAuditComplete Then
                                        PrintPageNoFile = 0
                                        Environment.CurrentDirectory = Path
                                        pdoc.Dispose()
                                        If Not MessageformForm Is Nothing Then
                                            MessageformForm.lblSubMessage2.Text = "Saving audit results complete"
                                            ' PageNoAudit started at 1, so the page total is one
                                            ' less than its final value. For example, a final
                                            ' value of 13 reports 12 images.
                                            MessageformForm.lblSubMessage3.Text = "Total number of images/pages " & PageNoAudit - 1
                                            MessageformForm.Refresh()
                                        End If
                                    End If
                                Loop
                            End If
                        End If

                    End If

                    ' After any successful output, the message form's labels and cancel button are
                    ' hidden and the form is closed.
                    If Not MessageformForm Is Nothing Then
                        MessageformForm.Cursor = Cursors.Arrow
                        MessageformForm.lblSubMessage.Visible = False
                        MessageformForm.lblSubMessage2.Visible = False
                        MessageformForm.BtnCancel.Visible = False
                        MessageformForm.Close()
                    End If
                End If
            End With
        End If
        Application.DoEvents()
        Me.Cursor = Cursors.Arrow
        ' The audit flag is cleared on a normal exit, as it is in the error handler, so later
        ' printing is not treated as an audit.
        CompAuditPrint = False
        Exit Sub

' On error, the cursor, audit flag and starting directory are restored before the error is
' reported. The cancel case is recognised only by comparing the error's message text.
ErrorHandler:
        If MessageformForm IsNot Nothing Then MessageformForm.Close()
        Me.Cursor = Cursors.Arrow
        CompAuditPrint = False
        Environment.CurrentDirectory = StartDir
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' The prompt repeats until ZoomSpan is non-zero. An empty entry becomes -1 and exits, a
    ''' non-numeric entry becomes -2, and an out-of-range entry shows the valid range and resets
    ''' ZoomSpan to 0 to ask again. With NoofSpans 4: "6" shows the message, "" exits, and "2" zooms
    ''' span 2.
    ''' </summary>
    Private Sub toolZoomSingle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler

        ZoomSpan = 0
        Do Until ZoomSpan <> 0
            ZoomSpan = InputBox("Enter the number of the span for zooming", "Obsatra JalroLia® Slab Designer™")
            If ZoomSpan = "" Then ZoomSpan = -1
            If IsNumeric(ZoomSpan) = False Then ZoomSpan = -2
            ' A valid span disables single zoom, enables zoom all, and redraws through
            ' PrepareZoomImage. The non-zero ZoomSpan then ends the loop.
            If ZoomSpan >= 1 And ZoomSpan <= NoofSpans Then
                With Me
                    ZoomOne.Enabled = False

                    ZoomAll.Enabled = True
                    PrepareZoomImage()
                    If DesignStandard = "AS" Then
                        SlabDesignAS()
                    Else
                        SlabDesignBS()
                    End If
                    ConfigureToolbar()

                End With
            ElseIf ZoomSpan < 1 Or ZoomSpan > NoofSpans Then
                If ZoomSpan <> -1 Then
                    msg = "Invalid entry/number. Please enter a value between 1 and " & NoofSpans
                    msg = MsgBox(msg, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    ZoomSpan = 0
                Else
                    Exit Sub
                End If
            End If
        Loop
        Exit Sub

ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' An empty ZoomSpan stands for no single span, so the redraw through PrepareZoomImage covers
    ''' every span.
    ''' </summary>
    Private Sub toolZoomAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler

        ZoomSpan = ""
        With Me
            PrepareZoomImage()
            If DesignStandard = "AS" Then
                SlabDesignAS()
            Else
                SlabDesignBS()
            End If
            ConfigureToolbar()
        End With
        Exit Sub

ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' Each tick toggles the formwork mode label's visibility. The timer stops once TimerCounter
    ''' equals 10, or as soon as the form is no longer showing formwork results. TimerCounter is not
    ''' reset here, so starting from 0 gives ten toggles and the label ends in its original
    ''' visibility.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If CurrentForm <> CurrentFormEnum.FormworkAnalysisResults Then
            Timer1.Enabled = False
            Exit Sub
        End If

        TimerCounter += 1
        labelFormworkMode.Visible = (Not (labelFormworkMode.Visible))

        If TimerCounter = 10 Then
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub toolFormworkInput_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The arguments name this form as the source and "Formwork" as the form to open.
        ' ValidateSpanInfo decides whether and how that happens.
        Dim VE As New Validation.ValidateEventArgs

        On Error GoTo ErrorHandler
        VE.FormName = "CompAnalOutput"
        VE.OpenForm = "Formwork"

        ValidateSpanInfo(Me, VE)
        Exit Sub

ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    Private Sub toolPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler
        Exit Sub

ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    Private Sub toolNext_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler
        Exit Sub

ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    Private Sub BacktoSpans_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BacktoSpans.Click
        On Error GoTo ErrorHandler

        ' The prop question is handled once per visit to this form. It is offered only when every
        ' block's DesignOK is non-zero and CanSavePropMove is True.
        If MovePropsThisTime = True Then
            If MoveProps Then
                Dim AllOK As Boolean = True
                For cnt3 As Integer = 1 To NoofBlocks
                    If DesignOK(cnt3) = 0 Then
                        AllOK = False
                    End If
                Next cnt3
                If AllOK And CanSavePropMove Then
                    msg = MsgBox("Do you want to save the changed prop spans?", MsgBoxStyle.YesNoCancel, "Obsatra JalroLia® Slab Designer™")
                    ' Answering No restores each block's span count and per-span geometry from the
                    ' Prev arrays. Cancel returns without leaving the form.
                    If msg = MsgBoxResult.No Then
                        MoveProps = False
                        For cntBlock As Integer = 1 To NoofBlocks
                            SpansInBlock(cntBlock) = PrevNoofSpans(cntBlock)
                            For cntSpan As Integer = 1 To SpansInBlock(cntBlock)
                                BlockSpan(cntBlock, cntSpan) = PrevBlockSpan(cntBlock, cntSpan)
                                BlockSupportWidth(cntBlock, cntSpan) = PrevSupportWidth(cntBlock, cntSpan)
                                BlockBearing(cntBlock, cntSpan) = PrevBlockBearing(cntBlock, cntSpan)
                                BlockSlabDepth(cntBlock, cntSpan) = PrevSlabDepth(cntBlock, cntSpan)
                                OriginalSpanNo(cntBlock, cntSpan) = PrevOriginalSpanNo(cntBlock, cntSpan)
                                ' A block has one more support than spans, so the last span also
                                ' restores the support width and bearing at index cntSpan + 1. For
                                ' example, 3 spans restore supports 1 to 4.
                                If cntSpan = SpansInBlock(cntBlock) Then
                                    BlockSupportWidth(cntBlock, cntSpan + 1) = PrevSupportWidth(cntBlock, cntSpan + 1)
                                    BlockBearing(cntBlock, cntSpan + 1) = PrevBlockBearing(cntBlock, cntSpan + 1)
                                End If
                                ' Prop counts are indexed by original span number, so this lookup
                                ' uses the OriginalSpanNo value restored just above.
                                NoofProps(OriginalSpanNo(cntBlock, cntSpan)) = PrevNoofProps(OriginalSpanNo(cntBlock, cntSpan))
                            Next cntSpan
                        Next cntBlock
                    ElseIf msg = MsgBoxResult.Yes Then
                        MoveProps = True
                        SavedProps = True
                    ElseIf msg = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                ElseIf Not (AllOK) Then
                    ' An unsatisfactory design always discards the moves by clearing MoveProps.
                    ' Cancel still keeps the user on this form.
                    msg = MsgBox("The prop changes will not be saved as design is unsatisfactory", MsgBoxStyle.OkCancel, "Obsatra JalroLia® Slab Designer™")
                    MoveProps = False
                    If msg = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If
            ' The flag is cleared only once the user has not cancelled, so returning later does
            ' not ask about the same moves again.
            MovePropsThisTime = False
        End If

        ' toolItemClosed is set False just before it is tested, so the span information form is
        ' always made visible before this form closes.
        ThisExit()
        toolItemClosed = False
        If toolItemClosed = False Then SpanInformationForm.Visible = True
        CompAnalOutputForm.Close()
        InitializeCompAnalOutput = False

        If NoofSpans = 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 _
            Or NoofSpans > 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And NegReoCentre(2) > 0 And ConcStrength(NoofSpans) > 0 And ConcDens(NoofSpans) > 0 And NegReoCentre(NoofSpans) > 0 Then
        Else
        End If
        SpanInformationForm.Refresh()

        ' Span input is resumed only after the span form has been shown and refreshed and this
        ' form has been closed.
        ReturnSpanInput()
        Exit Sub

ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Class
