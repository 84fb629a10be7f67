' Drives the buttons of the formwork analysis output window: stepping between blocks of spans,
' opening the prop position dialog, running the formwork design, zooming, and returning to the
' input or composite forms. State is shared through module-level objects such as SpanInputCheck
' and FormworkCalculations, and SpanInputCheck.XCount selects the block that is drawn, labelled
' and designed. ChangePropPos_Click copies each block's spans into PrevBlockSpan before props are
' moved. BackToFmwk_Click later restores the span data from the Prev arrays in
' FormworkCalculations if the user declines to save the move. Most handlers share one error
' pattern: an error whose text is the cancel message exits quietly, and any other error shows its
' text, shows an advice box and then calls SaveProject.
Partial Public Class FormworkAnalOutput
    Inherits System.Windows.Forms.Form

    Private Sub BackToFmwk_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles BackToFmwk.Click

        On Error GoTo Err_BackToFmwk_Click

        ' The save-or-discard logic runs only when props were moved during this visit. The flag is
        ' cleared once the prompts are answered, but a Cancel leaves it set so the prompt returns
        ' on the next click.
        If SpanInputCheck.MovePropsThisTime = True Then
            If SpanInputCheck.MoveProps = True Then
                ' This stays True only when no block has a DesignOK value of 0. For example, with
                ' three blocks whose DesignOK values are 1, 0 and 1, the loop sets it to False.
                Dim DesignUnsatisfactory As Boolean = True
                For BlockCount As Integer = 1 To SpanInputCheck.NoofBlocks
                    If FormworkCalculations.DesignOK(BlockCount) = 0 Then
                        DesignUnsatisfactory = False
                    End If
                Next
                ' If the flag is True but CanSavePropMove is False, neither branch runs and
                ' MoveProps is left True without any prompt.
                If DesignUnsatisfactory = True And SpanInputCheck.CanSavePropMove = True Then
                    ' The MsgBox result is turned into a string with CStr, so every comparison
                    ' below must also pass the enum through CStr to match.
                    SpanInputCheck.msg = CStr(MsgBox("Do you want to save the changed prop spans?", _
                                                     MsgBoxStyle.YesNoCancel, "Obsatra JalroLia® Slab Designer™"))
                    If SpanInputCheck.msg = CStr(MsgBoxResult.No) Then
                        SpanInputCheck.MoveProps = False
                        ' Declining the save puts back each block's span count and per-span values
                        ' from the Prev arrays in FormworkCalculations.
                        For PrevBlockCount As Integer = 1 To SpanInputCheck.NoofBlocks
                            SpanInputCheck.SpansInBlock(PrevBlockCount) = FormworkCalculations.PrevNoofSpans(PrevBlockCount)
                            For PrevSpanCount As Integer = 1 To SpanInputCheck.SpansInBlock(PrevBlockCount)
                                SpanInputCheck.BlockSpan(PrevBlockCount, PrevSpanCount) = FormworkCalculations.PrevBlockSpan(PrevBlockCount, PrevSpanCount)
                                SpanInputCheck.BlockSupportWidth(PrevBlockCount, PrevSpanCount) = FormworkCalculations.PrevSupportWidth(PrevBlockCount, PrevSpanCount)
                                SpanInputCheck.BlockBearing(PrevBlockCount, PrevSpanCount) = FormworkCalculations.PrevBlockBearing(PrevBlockCount, PrevSpanCount)
                                SpanInputCheck.BlockSlabDepth(PrevBlockCount, PrevSpanCount) = FormworkCalculations.PrevSlabDepth(PrevBlockCount, PrevSpanCount)
                                SpanInputCheck.OriginalSpanNo(PrevBlockCount, PrevSpanCount) = FormworkCalculations.PrevOriginalSpanNo(PrevBlockCount, PrevSpanCount)
                                ' A block of n spans has n + 1 supports, so the last span also
                                ' restores support width and bearing at index n + 1. For example,
                                ' a block of 3 spans restores indices 1 to 4.
                                If PrevSpanCount = SpanInputCheck.SpansInBlock(PrevBlockCount) Then
                                    SpanInputCheck.BlockSupportWidth(PrevBlockCount, PrevSpanCount + 1) = FormworkCalculations.PrevSupportWidth(PrevBlockCount, PrevSpanCount + 1)
                                    SpanInputCheck.BlockBearing(PrevBlockCount, PrevSpanCount + 1) = FormworkCalculations.PrevBlockBearing(PrevBlockCount, PrevSpanCount + 1)
                                End If
                                ' Prop counts are indexed by original span number, not by position
                                ' in the block. This line therefore depends on OriginalSpanNo
                                ' having been restored just above it.
                                FormworkCalculations.NoofProps(SpanInputCheck.OriginalSpanNo(PrevBlockCount, PrevSpanCount)) = FormworkCalculations.PrevNoofProps(SpanInputCheck.OriginalSpanNo(PrevBlockCount, PrevSpanCount))
                            Next PrevSpanCount
                        Next PrevBlockCount
                    ElseIf SpanInputCheck.msg = CStr(MsgBoxResult.Yes) Then
                        SpanInputCheck.MoveProps = True
                        SpanInputCheck.SavedProps = True
                    ElseIf SpanInputCheck.msg = CStr(MsgBoxResult.Cancel) Then
                        ' Cancel returns before the flag is cleared and before any form switch, so
                        ' the output window stays open.
                        Exit Sub
                    End If
                ElseIf DesignUnsatisfactory = False Then
                    ' MoveProps is cleared whatever button is pressed, so choosing Cancel keeps
                    ' the window open but the prop changes are already marked as not to be kept.
                    SpanInputCheck.msg = CStr(MsgBox("The prop changes will not be saved as design is unsatisfactory", _
                                                     MsgBoxStyle.OkCancel, "Obsatra JalroLia® Slab Designer™"))
                    SpanInputCheck.MoveProps = False
                    If SpanInputCheck.msg = CStr(MsgBoxResult.Cancel) Then
                        Exit Sub
                    End If
                End If
            End If
            SpanInputCheck.MovePropsThisTime = False
        End If
        ThisExit()
        ' An existing input form is reused by making it visible again, and a new one is created
        ' only when none is held.
        If FormworkInputForm Is Nothing Then
            Dim frm As New FormworkInput
            FormworkInputForm = frm
            FormworkInputForm.Show()
        Else
            FormworkInputForm.Visible = True
        End If
        FormworkAnalOutputForm.Close()
        InitializeFormworkAnalOutput = False
        Exit Sub

Err_BackToFmwk_Click:

        ' The error is classified by its message text, so only an error whose text matches the
        ' cancel message skips the advice boxes and the save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If

    End Sub

    Private Sub ChangePropPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePropPos.Click
        ' Show the Change prop dialogue box

        On Error GoTo Err_ChangePropPos_Click

        ' Every block's spans are copied into PrevBlockSpan before the dialog opens, so
        ' BackToFmwk_Click can put them back if the move is not saved.
        FormworkCalculations.PropPosChange = 1
        For BlockCount As Short = 1 To SpanInputCheck.NoofBlocks
            For SpanCount As Short = 1 To SpanInputCheck.SpansInBlock(BlockCount)
                FormworkCalculations.PrevBlockSpan(BlockCount, SpanCount) = SpanInputCheck.BlockSpan(BlockCount, SpanCount)
            Next SpanCount
        Next BlockCount

        ' The dialog instance is reused when one exists; the block-navigation handlers set it to
        ' Nothing, which forces a new one after a block change.
        If ChangePropPosForm Is Nothing Then
            Dim frm As New ChangePropPos
            ChangePropPosForm = frm
        Else
            ChangePropPosForm.Refresh()
        End If
        ' ShowDialog is modal, so the lines after it run only once the dialog has closed.
        ChangePropPosForm.ShowDialog()
        ' The dialog may have stepped to another block; Mono does not activate this window again.
        FormworkAnalOutput_Activated(Me, e)

        Exit Sub

Err_ChangePropPos_Click:

        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If

    End Sub

    Private Sub PreviousBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousBlock.Click
        On Error GoTo Err_PreviousBlock_Click

        ' The prop dialog is closed and released so it cannot keep acting on the block being left.
        If ChangePropPosForm IsNot Nothing Then
            ChangePropPosForm.Close()
            ChangePropPosForm = Nothing
        End If

        ' XCount is decremented without a lower bound check and relies on PreviousBlock being
        ' hidden at block 1. With a single block, the button visibility is left unchanged.
        SpanInputCheck.XCount = SpanInputCheck.XCount - 1
        DrawOutputFmwk()
        If SpanInputCheck.NoofBlocks > 1 Then
            If SpanInputCheck.XCount = 1 Then
                NextBlock.Visible = True
                PreviousBlock.Visible = False
            End If
            If SpanInputCheck.XCount > 1 Then
                NextBlock.Visible = True
            End If
        End If
        ' The label is built as, for example, "Current Block: 2 of (3)" for the second of three
        ' blocks.
        lblCurrentSpan.Text = "Current Block: " & CStr(SpanInputCheck.XCount) & " of (" & CStr(SpanInputCheck.NoofBlocks) & ")"

        Exit Sub

Err_PreviousBlock_Click:

        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If
    End Sub

    Private Sub NextBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextBlock.Click
        On Error GoTo Err_NextBlock_Click

        If ChangePropPosForm IsNot Nothing Then
            ChangePropPosForm.Close()
            ChangePropPosForm = Nothing
        End If

        ' NextBlock is hidden on reaching the last block. For example, with 3 blocks, stepping
        ' from block 2 to block 3 hides it, and PreviousBlock is always shown after stepping
        ' forward.
        SpanInputCheck.XCount = SpanInputCheck.XCount + 1
        PreviousBlock.Visible = True
        If SpanInputCheck.XCount = SpanInputCheck.NoofBlocks Then
            NextBlock.Visible = False
        End If
        DrawOutputFmwk()
        lblCurrentSpan.Text = "Current Block: " & CStr(SpanInputCheck.XCount) & " of (" & CStr(SpanInputCheck.NoofBlocks) & ")"

        Exit Sub

Err_NextBlock_Click:

        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If
    End Sub

    Private Sub FmwkDesign_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles FmwkDesign.Click
        Dim OutputNo As Object = 0

        On Error GoTo Err_FmwkDesign_Click

        ' toolItemClosed is held True while the prop dialog closes and the design runs, and is set
        ' back to False before the design form is shown.
        toolItemClosed = True
        If ChangePropPosForm IsNot Nothing Then
            ChangePropPosForm.Close()
            ChangePropPosForm = Nothing
        End If
        ' The mode flags are switched to formwork, and the current block's DesignOK entry is reset
        ' to 0 before DesignFormwork runs.
        SpanInputCheck.Composite = 0
        SpanInputCheck.Formwork = 1
        FormworkCalculations.DesignOK(SpanInputCheck.XCount) = 0
        DesignFormwork()
        FormworkDesignForm.Text = "Formwork Design Results for Block of Spans " & CStr(SpanInputCheck.XCount)

        FormworkDesignForm.lblProjectName.Text = SpanInputCheck.ProjectName
        ' The block label on the design form is written only when there is more than one block.
        If SpanInputCheck.NoofBlocks > 1 Then
            FormworkDesignForm.lblCurrentBlock.Text = "Current Block: " & _
                CStr(SpanInputCheck.XCount) & _
                " of (" & CStr(SpanInputCheck.NoofBlocks) & ")"
        End If
        toolItemClosed = False
        FormworkDesignForm.ProcessPrevAndNext()
        FormworkDesignForm.Show()
        ' The first txtDef box gets focus, with the caret at the start and no text selected.
        FormworkDesignForm.txtDef(1).Select()
        FormworkDesignForm.txtDef(1).SelectionStart = 0
        FormworkDesignForm.txtDef(1).SelectionLength = 0

        Exit Sub

Err_FmwkDesign_Click:

        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If
    End Sub

    Private Sub BacktoComp_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs)
        On Error GoTo Err_BacktoComp_Click

        ' The composite input form is always rebuilt. Any existing instance has
        ' InitializeCompositeInput cleared and is closed before a new one is created and shown.
        toolItemClosed = True
        If CompositeInputForm IsNot Nothing Then
            InitializeCompositeInput = False
            CompositeInputForm.Close()
        End If
        Dim frm As New CompositeInput
        CompositeInputForm = frm
        CompositeInputForm.Show()

        ' The point load form is closed with its own initialise flag cleared, before this window
        ' closes and the span information form is hidden.
        If FormPointLoadForm IsNot Nothing Then
            InitializeFormPointload = False
            FormPointLoadForm.Close()
        End If

        Me.Close()
        If SpanInformationForm.Visible Then
            SpanInformationForm.Hide()
        End If

        Exit Sub

Err_BacktoComp_Click:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If
    End Sub

    Private Sub CompDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo Err_CompDesign_Click

        ' Apart from the error handling, this handler only reconfigures the toolbar.
        ConfigureToolbar()
        Exit Sub

Err_CompDesign_Click:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If
    End Sub

    Private Sub TabResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hide runs before the On Error line, so an error raised while hiding is not caught by the
        ' handler below.
        Me.Hide()

        On Error GoTo Err_TabResults_Click

        toolItemClosed = True
        ' An empty ZoomSpan is the value ZoomAll_Click also uses for the whole-slab view, set here
        ' before the tabulated output is produced.
        ZoomSpan = ""
        TabulatedOutput()
        ConfigureToolbar()
        Exit Sub

Err_TabResults_Click:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If
    End Sub

    Private Sub BacktoAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo Err_BacktoAnalysis_Click

        toolItemClosed = True
        ' Switching back marks the composite analysis results as current and sets Composite to 1
        ' before the slab is re-analysed. The audit and summary tools are then hidden.
        CurrentForm = CurrentFormEnum.CompositeAnalysisResults
        SpanInputCheck.Composite = 1
        ZoomSpan = ""
        x1 = 1
        PrepareImages()
        AnalyseSlab()
        FormworkAnalOutputForm.toolAudit.Visible = False
        FormworkAnalOutputForm.ToolSummaryMenu.Visible = False

        ConfigureToolbar()
        Exit Sub

Err_BacktoAnalysis_Click:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If

    End Sub

    Private Sub ZoomAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo Err_ZoomAll_Click

        ZoomSpan = ""
        PrepareZoomImage()
        ' Only the exact value "AS" selects SlabDesignAS; any other design standard falls through
        ' to SlabDesignBS.
        If SpanInputCheck.DesignStandard = "AS" Then
            SlabDesignAS()
        Else
            SlabDesignBS()
        End If

        ConfigureToolbar()
        Exit Sub

Err_ZoomAll_Click:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If

    End Sub

    Private Sub ZoomOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo Err_ZoomOut_Click

        ' ZoomSpan holds either text or numbers here. The loop repeats while it equals 0, and 0 is
        ' also what each rejected entry is reset to.
        ZoomSpan = 0

        While ZoomSpan = 0
            ZoomSpan = InputBox("Enter the number of the span for zooming", "Obsatra JalroLia® Slab Designer™")
            ' An empty reply, such as a cancelled InputBox, becomes -1, which ends the handler
            ' without zooming or showing a message.
            If ZoomSpan = "" Then
                ZoomSpan = -1
            End If

            ' Non-numeric text becomes -2 so that it fails the range check and gets the error
            ' message.
            If Not IsNumeric(ZoomSpan) Then
                ZoomSpan = -2
            End If

            ' A valid entry leaves ZoomSpan non-zero, so the loop ends after one redraw. For
            ' example, an entry of 3 with 5 spans zooms to span 3.
            If ZoomSpan >= 1 And ZoomSpan <= SpanInputCheck.NoofSpans Then
                PrepareZoomImage()
                If SpanInputCheck.DesignStandard = "AS" Then
                    SlabDesignAS()
                Else
                    SlabDesignBS()
                End If

                ConfigureToolbar()

            ElseIf ZoomSpan < 1 Or ZoomSpan > SpanInputCheck.NoofSpans Then
                ' Out-of-range entries such as 0 or 9 (with 5 spans) show the message and reset
                ' ZoomSpan to 0, which makes the loop prompt again.
                If ZoomSpan <> -1 Then
                    SpanInputCheck.msg = "Invalid entry/number. Please enter a value between 1 and " & CStr(SpanInputCheck.NoofSpans)
                    SpanInputCheck.msg = CStr(MsgBox(SpanInputCheck.msg, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™"))
                    ZoomSpan = 0
                Else
                    Exit Sub
                End If

            End If

        End While

        Exit Sub

Err_ZoomOut_Click:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            SaveProject()
        End If

    End Sub

    Private Sub Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help.Click


        ' Help is shown only in formwork mode; in composite mode the branch does nothing.
        If SpanInputCheck.Formwork = 1 Then
            SpanInputCheck.ThisHelpFile = "FmwkAnalOutputHelp.rtf"
            SpanInputCheck.ThisTitle = "Formwork analysis output help tips"
            HelpForm.Show()
        ElseIf SpanInputCheck.Composite = 1 Then


        End If

    End Sub

    Private Sub FormworkAnalOutput_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            ' Escape sets ThisCancel, prints two blank lines and an indented cancellation banner,
            ' and then ends the printer document.
            Case Keys.Escape  ' Cancel the operation
                SpanInputCheck.ThisCancel = True
                Printer.Print()
                Printer.Print()
                Printer.CurrentX = 35
                Printer.Print("***** OPERATION CANCELLED *****")
                Printer.EndDoc()
        End Select

    End Sub

    Private Sub PrintDocument_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Disposing the print document also disposes the form's components container, if there is
        ' one.
        If Not components Is Nothing Then
            components.Dispose()
        End If
    End Sub

    Private Sub ToolSummaryMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolSummaryMenu.Click

    End Sub
End Class
