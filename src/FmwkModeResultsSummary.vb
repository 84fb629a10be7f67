''' <summary>
''' Shows a per-block table of formwork design results with an overall verdict, and lets the user
''' either go back to the form it came from or open the detailed drawing for the chosen row. The
''' load handler fills the FmwkSummary grid from shared arrays: spans per block, original span
''' numbers, prop counts and DesignOK flags. It uses one layout when ProvProp is 0 and another when
''' it is 1. SeeDetail stores the selected row in the shared XCount before calling DrawOutputFmwk,
''' so the drawing depends on that order. Both buttons close this form and also manage the shared
''' FormworkInputForm and ChangePropPosForm references.
''' </summary>
Public Class FmwkModeResultsSummary
    Private Sub BackToFmwkInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackToFmwkInput.Click
        'Close Current Page and go back to Formwork Input page
        On Error GoTo PROC_ERR

        ' The caller chooses the return target by setting this button's caption. A caption
        ' matching neither string closes nothing and simply reaches Exit Sub.
        If BackToFmwkInput.Text = "<< Back to Formwork Input" Then
            If FormworkInputForm Is Nothing Then
                ' The new form is kept in the shared reference so that later navigation reuses it
                ' instead of creating another.
                FormworkInputForm = New JalroLia.FormworkInput
                Me.Close()
                FormworkInputForm.Show()
                FormworkInputForm.BringToFront()
            Else
                Me.Close()
                ' An existing input form may have been hidden or disabled while this form was
                ' open, so both are restored before it is shown.
                FormworkInputForm.Visible = True
                FormworkInputForm.Enabled = True
                FormworkInputForm.Show()
                FormworkInputForm.BringToFront()
            End If

        ElseIf BackToFmwkInput.Text = "<< Back to Changing Props" Then
            If ChangePropPosForm Is Nothing Then
                ChangePropPosForm = New JalroLia.ChangePropPos
                Me.Close()
                ChangePropPosForm.Show()
                ChangePropPosForm.BringToFront()
            Else
                Me.Close()
                ChangePropPosForm.Visible = True
                ChangePropPosForm.BringToFront()
            End If

        End If


        Exit Sub

PROC_ERR:
        ' Cancel is detected by comparing the message text of the error number, so any other error
        ' falls through to the messages and the save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            '           ErrMsg = Cancel, so just get out of the procedure and do not
            '           display any error message.
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Kestrel Deck Systems for advice. The project data will now be saved.")
        ' Any other error shows its message and the advice text, then saves the project through
        ' SaveProject.
        SaveProject()

    End Sub

    Private Sub SeeDetail_Click(sender As Object, e As EventArgs) Handles SeeDetail.Click
        ' XCount is a 1-based block number, so a value of 0 or one beyond NoofBlocks is reset to
        ' the first block.
        If XCount = 0 Or XCount > NoofBlocks Then
            XCount = 1
        End If
        'find row index of the selected (current) cell then XCount = SelectedRow index + 1
        If FmwkSummary.CurrentRow.Index < 0 Or FmwkSummary.CurrentRow.Index > NoofBlocks - 1 Then
            XCount = 1
        Else
            ' Each block fills one grid row, so row index maps to block number plus one. For
            ' example, selecting the third row (index 2) gives XCount 3.
            XCount = FmwkSummary.CurrentRow.Index + 1
        End If


        'reset prop moving stuff
        If MovePropsThisTime Then
            ' Saving a prop move is allowed only when no block has DesignOK equal to 0. A single
            ' failing block blocks the save.
            CanSavePropMove = True
            For ibl = 1 To NoofBlocks
                If DesignOK(ibl) = 0 Then
                    CanSavePropMove = False
                End If
            Next

        End If


        ' The drawing is made before the input forms are closed, while XCount and the shared data
        ' are still set.
        DrawOutputFmwk()
        Me.Close()
        If FormworkInputForm IsNot Nothing Then
            ' Mono closes no disabled form.
            FormworkInputForm.Enabled = True
            FormworkInputForm.Close()
            ' Clearing the reference means a later return to formwork input builds a fresh form
            ' through the Nothing branch of the back button.
            FormworkInputForm = Nothing
        End If

        If ChangePropPosForm IsNot Nothing Then
            ChangePropPosForm.Close()
            ChangePropPosForm = Nothing
        End If

    End Sub


    Private Sub FmwkModeResultsSummary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strText As String = ""
        Dim spanno As Integer
        Dim propsinspan As Integer
        Dim row, rowcount As Integer
        Dim CellSpanNo As String
        Dim NxtSpanNo As Integer
        Dim ithrow As Integer

        If FmwkSummary.Rows.Count > 1 Then
            'first remove all rows apart from the first row
            rowcount = FmwkSummary.Rows.Count
            For ithrow = 1 To rowcount
                FmwkSummary.Rows.Remove(FmwkSummary.Rows(ithrow))
                FmwkSummary.Refresh()
            Next ithrow

        End If

        Me.Show()

        ' The label starts at OK and switches to red NOT OK at the first block whose DesignOK is
        ' 0.
        strText = "Design is OK"
        lblResult.ForeColor = Color.Black
        lblResult.Text = strText

        For ibl = 1 To NoofBlocks
            If DesignOK(ibl) = 0 Then
                strText = "Design is NOT OK"
                lblResult.ForeColor = Color.Red
                lblResult.Text = strText
                Exit For
            End If
        Next ibl

        row = 0

        ' With ProvProp 0 there is one row per block and the prop-count column is hidden, although
        ' it is still filled.
        If ProvProp = 0 Then
            If NoofBlocks > 0 Then
                For i2 = 1 To NoofBlocks
                    FmwkSummary.Rows.Add()
                Next i2

            End If
            FmwkSummary.Columns.Item(2).Visible = False
            For ibl = 1 To NoofBlocks
                If ibl > 1 Then
                    row = row + 1
                End If
                ' Row only advances per block, so every span of a block writes into the same row.
                For ispan = 1 To SpansInBlock(ibl)

                    If ispan = 1 Then
                        strText = ibl
                        FmwkSummary.Rows.Item(row).Cells(0).Value = strText
                        spanno = OriginalSpanNo(ibl, ispan)
                        FmwkSummary.Rows.Item(row).Cells(1).Value = spanno
                        If SpansInBlock(ibl) > 1 Then
                            ' A block with several spans gets the placeholder "n-" here. Later
                            ' spans complete it as a range.
                            FmwkSummary.Rows.Item(row).Cells(1).Value = spanno & "-"
                            CellSpanNo = spanno & "-"
                            NxtSpanNo = spanno
                        End If
                        propsinspan = NoofProps(spanno)
                        FmwkSummary.Rows.Item(row).Cells(2).Value = propsinspan
                        If DesignOK(ibl) = 1 Then
                            strText = "OK"
                        Else
                            strText = "NOT OK"
                        End If
                        FmwkSummary.Rows.Item(row).Cells(3).Value = strText
                    Else
                        ' If a span number repeats the previous one, the remaining spans of this
                        ' block are skipped.
                        If OriginalSpanNo(ibl, ispan) = spanno Then
                            Exit For
                        End If
                        spanno = OriginalSpanNo(ibl, ispan)
                        If spanno > NxtSpanNo Then
                            ' NxtSpanNo keeps the first span, so the range grows from it. For
                            ' example, spans 4, 5 and 6 give "4-", then "4-5", then "4-6".
                            CellSpanNo = NxtSpanNo & "-" & spanno
                        End If
                        FmwkSummary.Rows.Item(row).Cells(1).Value = CellSpanNo
                        ' Each later span overwrites the count, so the hidden column ends up with
                        ' the last distinct span's prop count.
                        propsinspan = NoofProps(spanno)
                        FmwkSummary.Rows.Item(row).Cells(2).Value = propsinspan
                        If DesignOK(ibl) = 1 Then
                            strText = "OK"
                        Else
                            strText = "NOT OK"
                        End If
                        FmwkSummary.Rows.Item(row).Cells(3).Value = strText
                    End If
                Next ispan

            Next ibl

        ElseIf ProvProp = 1 Then
            If NoofSpans > 0 Then
                ' NoofSpans rows are added, but only one row per block is filled below. Any extra
                ' rows stay empty.
                For i2 = 1 To NoofSpans
                    FmwkSummary.Rows.Add()
                Next i2

            End If
            FmwkSummary.Columns.Item(2).Visible = True
            FmwkSummary.Columns.Item(2).HeaderText = "No of Props"
            ' The header names what column 2 counts according to PropType. Other values keep "No
            ' of Props".
            If PropType = 2 Then
                FmwkSummary.Columns.Item(2).HeaderText = "No of Frames"
            End If
            If PropType = 3 Then
                FmwkSummary.Columns.Item(2).HeaderText = "No of Double Frames"
            End If

            For ibl = 1 To NoofBlocks
                If ibl > 1 Then
                    row = row + 1
                End If
                For ispan = 1 To SpansInBlock(ibl)

                    If ispan = 1 Then
                        strText = ibl
                        FmwkSummary.Rows.Item(row).Cells(0).Value = strText
                        spanno = OriginalSpanNo(ibl, ispan)
                        FmwkSummary.Rows.Item(row).Cells(1).Value = spanno

                        propsinspan = NoofProps(spanno)
                        FmwkSummary.Rows.Item(row).Cells(2).Value = propsinspan
                        If DesignOK(ibl) = 1 Then
                            strText = "OK"
                        Else
                            strText = "NOT OK"
                        End If
                        FmwkSummary.Rows.Item(row).Cells(3).Value = strText
                    Else
                        ' A span equal to the previous one adds nothing, which avoids listing the
                        ' same span twice in a row.
                        If OriginalSpanNo(ibl, ispan) = spanno Then
                        Else
                            spanno = OriginalSpanNo(ibl, ispan)

                            ' Distinct spans are appended as a list. For example, spans 2 and 3
                            ' with 5 and 6 props give "2, 3" and "5, 6".
                            FmwkSummary.Rows.Item(row).Cells(1).Value = FmwkSummary.Rows.Item(row).Cells(1).Value & ", " & spanno
                            propsinspan = NoofProps(spanno)
                            FmwkSummary.Rows.Item(row).Cells(2).Value = FmwkSummary.Rows.Item(row).Cells(2).Value & ", " & propsinspan
                            If DesignOK(ibl) = 1 Then
                                strText = "OK"
                            Else
                                strText = "NOT OK"
                            End If
                            ' The status cell can only change from OK to NOT OK, never back.
                            If FmwkSummary.Rows.Item(row).Cells(3).Value = "OK" And strText = "NOT OK" Then
                                FmwkSummary.Rows.Item(row).Cells(3).Value = strText
                            End If

                        End If

                    End If
                Next ispan
            Next ibl

            'clear all selected cells and set current cell as only the changed block
            If SavedNoofLines > 1 Then
                ' SavedNoofLines is treated as a 1-based row, so 3 selects index 2. A value of 0
                ' or 1 leaves the default current cell.
                FmwkSummary.CurrentCell = FmwkSummary.Rows(SavedNoofLines - 1).Cells(0)
            End If


        End If
    End Sub
End Class
