' Handles the buttons of a form for changing prop positions: drawing an extra braced-frame prop
' for the current block, restoring span data saved before changes, re-running the analysis, and
' opening help. The handlers share state held in SpanInputCheck, where XCount selects the block
' that ReAnalyseProps works on and SpansInBlock and the Block arrays hold span data, together with
' form-level arrays such as picprop, the Prev arrays and NoofProps. Adding a prop sets AddingProp
' and MustReAnalyse and disables its own button. Cancelling copies the Prev arrays back, then sets
' XCount to each block in turn, analyses it, restores XCount and redraws. Re-analysing runs the
' current block first, then each other block flagged in MustReanalyseBlock, and opens a results
' summary.
Partial Public Class ChangePropPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the new prop into picprop(n) from scratch, with scaled dimensions taken from the
    ''' selected frame width; nothing is drawn for tubular props.
    ''' </summary>
    Private Sub AddPropFrame_Click(sender As System.Object, e As System.EventArgs) Handles AddPropFrame.Click
        'add a prop by selected prop type to formwork
        Dim bmpprop(11) As Bitmap
        Dim g(11) As Graphics
        Dim penprop(11) As Pen
        Dim rect(11) As Rectangle
        Dim X1, Y1, X2, Y2 As Integer
        X1 = 0
        Y1 = 0
        X2 = 0
        Y2 = 0
        On Error GoTo ErrorHandler
        Button1.Focus()
        If Button1.Focused = True Then
            'do not hit Esc at this point-they will lose their typed data
        End If

        ' Flag shared with other code of the form, set before any drawing so it holds even if
        ' drawing fails later.
        AddingProp = 1 'flag to show that we are adding a prop in this block
        ' Index of the picture box for the new prop, taken from the current block's span count;
        ' for a block of 3 spans n is 5.
        n = SpanInputCheck.SpansInBlock(SpanInputCheck.XCount) + 2 'creating another prop in this block
        ' Vertical position is scaled by heightfac, as are all vertical sizes below, so the
        ' drawing follows the form's scale.
        picprop(n).Top = 100 * heightfac
        picprop(n).Visible = True
        If SpanInputCheck.PropType = 1 Then 'this is a tubular prop
        End If
        If SpanInputCheck.PropType = 2 Then 'braced frame prop
            ' Frame widths 1 to 4 give A of 1200, 1500, 1800 or 2400; any other value leaves A as
            ' last set elsewhere.
            Select Case SpanInputCheck.PropFrameWidth
                Case 1
                    FormworkCalculations.A = 1200
                Case 2
                    FormworkCalculations.A = 1500
                Case 3
                    FormworkCalculations.A = 1800
                Case 4
                    FormworkCalculations.A = 2400
            End Select
            ' picprop(n) must already hold an image, because calling Dispose on a missing image
            ' raises an error that goes to ErrorHandler.
            picprop(n).Image.Dispose()
            ' Frame width scaled to drawing units plus a 300 margin; with A 1200, ScaleDrawLength
            ' 0.1 and widthfac 1 this gives 120 + 300 = 420.
            picprop(n).Width = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 300 * widthfac
            picprop(n).Height = 350 * heightfac
            ' The bitmap is 7 scaled units narrower than the picture box, 413 in the example
            ' above, so the image fits inside its border.
            bmpprop(n) = New Bitmap(CInt(FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 300 * widthfac - 7 * widthfac), CInt(350 * heightfac))
            g(n) = Graphics.FromImage(bmpprop(n))
            penprop(n) = New Pen(Brushes.Blue, 1)
            ' One unit smaller in each direction so the frame from DrawGraphicArea stays inside
            ' the bitmap.
            rect(n) = New Rectangle(0, 0, CInt(bmpprop(n).Width - 1 * widthfac), CInt(bmpprop(n).Height - 1 * heightfac))
            DrawGraphicArea(g(n), rect(n))
            ' The bitmap is attached before the prop is drawn; later lines still draw into this
            ' same bitmap through g(n).
            picprop(n).Image = bmpprop(n)
            'draw the prop
            penprop(n).Color = Color.Red
            penprop(n).Width = 2
            'draw the prop
            'left hand U
            X1 = 0
            Y1 = 0
            X2 = 200 * widthfac
            Y2 = 0
            ' These four lines trace a closed box 200 wide and 30 high at the top left corner, the
            ' left head of the frame.
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 200 * widthfac
            Y1 = 0
            X2 = 200 * widthfac
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 200 * widthfac
            Y1 = 30 * heightfac
            X2 = 0
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 0
            Y1 = 30 * heightfac
            X2 = 0
            Y2 = 0
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            'right hand U
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            ' Same box shifted right by the scaled frame width, so the two heads start exactly one
            ' frame width apart.
            Y1 = 0
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y2 = 0
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y1 = 0
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y1 = 30 * heightfac
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y1 = 30 * heightfac
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y2 = 0
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            'x braces
            penprop(n).Width = 1
            ' Each leg runs down the centre of its head, 100 units in, from the top to a depth of
            ' 300.
            X1 = 100 * widthfac
            Y1 = 0
            X2 = 100 * widthfac
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            ' Diagonal from the left leg at depth 140 out to the head's right edge at the base.
            X1 = 100 * widthfac
            Y1 = 140 * heightfac
            X2 = 200 * widthfac
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            ' Horizontal tie at depth 140 joining the two leg centres.
            X1 = 100 * widthfac
            Y1 = 140 * heightfac
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y2 = 140 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y1 = 0
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            ' Mirror diagonal from the right leg at depth 140 back to the head's left edge at the
            ' base.
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y1 = 140 * heightfac
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            ' Pen and graphics are released here; the bitmap stays in use as the picture box
            ' image.
            penprop(n).Dispose()
            g(n).Dispose()
        ElseIf SpanInputCheck.PropType = 3 Then
            Select Case SpanInputCheck.PropFrameWidth
                ' Only widths 7 and 8 set A, to 1200 or 1500; other values keep the previous A.
                Case 7 'two kwikframes wide
                    FormworkCalculations.A = 1200
                Case 8 'three kwikframes wide
                    FormworkCalculations.A = 1500
            End Select
            picprop(n).Image.Dispose()
            ' With A 1200, ScaleDrawLength 0.1 and widthfac 1 this gives 240 + 300 = 540.
            picprop(n).Width = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 300 * widthfac
            picprop(n).Height = 350 * heightfac
            bmpprop(n) = New Bitmap(CInt(2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 300 * widthfac - 7 * widthfac), CInt(350 * heightfac))
            g(n) = Graphics.FromImage(bmpprop(n))
            penprop(n) = New Pen(Brushes.Blue, 1)
            rect(n) = New Rectangle(0, 0, CInt(bmpprop(n).Width - 1 * widthfac), CInt(bmpprop(n).Height - 1 * heightfac))
            DrawGraphicArea(g(n), rect(n))
            picprop(n).Image = bmpprop(n)
            'draw the prop
            penprop(n).Color = Color.Red
            penprop(n).Width = 2
            'draw the prop
            'left hand U
            X1 = 0
            Y1 = 0
            X2 = 200 * widthfac
            Y2 = 0
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 200 * widthfac
            Y1 = 0
            X2 = 200 * widthfac
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 200 * widthfac
            Y1 = 30 * heightfac
            X2 = 0
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 0
            Y1 = 30 * heightfac
            X2 = 0
            Y2 = 0
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            'middle U
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y1 = 0
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y2 = 0
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y1 = 0
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y1 = 30 * heightfac
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y1 = 30 * heightfac
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y2 = 0
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            'right hand U
            X1 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y1 = 0
            X2 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y2 = 0
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y1 = 0
            X2 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y1 = 30 * heightfac
            X2 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y2 = 30 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y1 = 30 * heightfac
            X2 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 0
            Y2 = 0
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            'x braces
            penprop(n).Width = 1
            X1 = 100 * widthfac
            Y1 = 0
            X2 = 100 * widthfac
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 100 * widthfac
            Y1 = 140 * heightfac
            X2 = 200 * widthfac
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 100 * widthfac
            Y1 = 140 * heightfac
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y2 = 140 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y1 = 0
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            ' The middle leg gets diagonals to both sides, at A and A + 200, because it is shared
            ' by the two frames.
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y1 = 140 * heightfac
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y1 = 140 * heightfac
            X2 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 200 * widthfac
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            ' Second tie at depth 140 from the middle leg to the right leg.
            X1 = FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y1 = 140 * heightfac
            X2 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y2 = 140 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y1 = 0
            X2 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            X1 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength + 100 * widthfac
            Y1 = 140 * heightfac
            X2 = 2 * FormworkCalculations.A * CompositeCalculations.ScaleDrawLength
            Y2 = 300 * heightfac
            DrawLine(g(n), penprop(n), X1, Y1, X2, Y2)
            penprop(n).Dispose()
            g(n).Dispose()
            ' Set only in this branch; a type 2 prop keeps its previous ForeColor.
            picprop(n).ForeColor = Color.Red ' so new props show in input diagram

        End If 'type of prop
        ' SpansInBlock is not changed here, so a second click would compute the same n and redraw
        ' the same box; disabling the button prevents that.
        AddPropFrame.Enabled = False
        ' Marks the current results as out of date until the props are analysed again.
        MustReAnalyse = True
        Exit Sub
ErrorHandler:
        ' The error is picked out by its message text: the cancel message leaves silently, and
        ' anything else is shown and followed by saving the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub


    ''' <summary>
    ''' Undoes the changes by copying back the values saved in the Prev arrays, then re-analyses
    ''' every block and redraws the output.
    ''' </summary>
    Private Sub CancelChanges_Click(sender As System.Object, e As System.EventArgs) Handles CancelChanges.Click
        Dim BlockNo As Short
        Dim SpanNo As Short
        Dim BlockEnd As Short
        Dim m As Integer
        On Error GoTo ErrorHandler
        Button1.Focus()
        If Button1.Focused = True Then
            'do not hit Esc at this point-they will lose their typed data
        End If
        ' Remembers which block is current before XCount is changed.
        CurrentX = SpanInputCheck.XCount
        For BlockNo = 1 To SpanInputCheck.NoofBlocks
            ' The span count is restored first, so the inner loop runs over the saved number of
            ' spans, not the edited one.
            SpanInputCheck.SpansInBlock(BlockNo) = PrevNoofSpans(BlockNo)
            BlockEnd = SpanInputCheck.SpansInBlock(BlockNo)
            For SpanNo = 1 To BlockEnd
                SpanInputCheck.BlockSpan(BlockNo, SpanNo) = PrevBlockSpan(BlockNo, SpanNo)
                SpanInputCheck.BlockSupportWidth(BlockNo, SpanNo) = PrevSupportWidth(BlockNo, SpanNo)
                SpanInputCheck.BlockBearing(BlockNo, SpanNo) = PrevBlockBearing(BlockNo, SpanNo)
                SpanInputCheck.BlockSlabDepth(BlockNo, SpanNo) = PrevSlabDepth(BlockNo, SpanNo)
                SpanInputCheck.OriginalSpanNo(BlockNo, SpanNo) = PrevOriginalSpanNo(BlockNo, SpanNo)
                ' Support width and bearing hold one more entry than spans, so the last span also
                ' restores entry SpanNo + 1; 3 spans restore entries 1 to 4.
                If SpanNo = SpanInputCheck.SpansInBlock(BlockNo) Then
                    SpanInputCheck.BlockSupportWidth(BlockNo, SpanNo + 1) = PrevSupportWidth(BlockNo, SpanNo + 1)
                    SpanInputCheck.BlockBearing(BlockNo, SpanNo + 1) = PrevBlockBearing(BlockNo, SpanNo + 1)
                End If
                ' Prop counts are keyed by original span number, so the restored OriginalSpanNo
                ' from above picks the entry to copy back.
                NoofProps(SpanInputCheck.OriginalSpanNo(BlockNo, SpanNo)) = PrevNoofProps(SpanInputCheck.OriginalSpanNo(BlockNo, SpanNo))
            Next SpanNo
        Next BlockNo
        ' Refills the span text boxes of the current block, rounded to one decimal: 1234.56
        ' becomes Int(12346.1) / 10 = 1234.6.
        For SpanNo = 1 To SpanInputCheck.SpansInBlock(SpanInputCheck.XCount) Step 1
            'copy spans to TextBoxes for printing
            txtBlockSpan(SpanNo).Text = Int(SpanInputCheck.BlockSpan(SpanInputCheck.XCount, SpanNo) * 10 + 0.5) / 10
        Next SpanNo
        ' Closing the form does not end this handler; the analysis and redraw below still run.
        Me.Close()
        ' ReAnalyseProps works on the block in XCount, so XCount is set to each block in turn and
        ' restored from m afterwards.
        m = SpanInputCheck.XCount
        For BlockCount As Integer = 1 To SpanInputCheck.NoofBlocks
            SpanInputCheck.XCount = BlockCount
            ReAnalyseProps()
        Next BlockCount
        SpanInputCheck.XCount = m
        ' Redraws the output diagram once, after every block has been analysed.
        DrawOutputFmwk()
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


    Private Sub ReAnalyse_Click(sender As System.Object, e As System.EventArgs) Handles cmdReAnalyse.Click
        'redraw the input and output diagrams and do analysis for full formwork and for single block
        Button1.Focus()
        If Button1.Focused = True Then
            'do not hit Esc at this point-they will lose their typed data
        End If
        ' SavedNoofLines keeps the current block number for restoring XCount, with 1 as the floor,
        ' so an XCount of 0 restores block 1.
        CurrentX = SpanInputCheck.XCount
        If CurrentX > 1 Then
            SpanInputCheck.SavedNoofLines = CurrentX
        Else
            SpanInputCheck.SavedNoofLines = 1
        End If
        ' The current block is analysed first; if its span check fails, no other block is analysed
        ' and no summary opens.
        ReAnalyseProps()
        If SpanCheckFailed Then
            Exit Sub
        End If
        For BlockNo As Integer = 1 To SpanInputCheck.NoofBlocks
            If CurrentX <> BlockNo Then
                ' Each flagged other block is analysed, then the current block again, so the last
                ' analysis before the summary always belongs to the current block.
                If MustReanalyseBlock(BlockNo) = True Then
                    SpanInputCheck.XCount = BlockNo
                    ReAnalyseProps()
                    SpanInputCheck.XCount = SpanInputCheck.SavedNoofLines
                    ReAnalyseProps()
                End If
            End If
        Next BlockNo
        ' A new summary form is created on every click, and its back button is relabelled to point
        ' to this form.
        Dim ResultsSummary As FmwkModeResultsSummary = New FmwkModeResultsSummary
        ResultsSummary.Show()
        ResultsSummary.Focus()
        ResultsSummary.BackToFmwkInput.Text = "<< Back to Changing Props"

    End Sub

    Private Sub Help_Click(sender As System.Object, e As System.EventArgs) Handles Help.Click
        ' HelpForm reads the file name and title from these shared fields, so they are set before
        ' it is shown.
        SpanInputCheck.ThisHelpFile = "ChangePropPosHelp.rtf"
        SpanInputCheck.ThisTitle = "Changing prop position help tips"
        HelpForm.Show()
    End Sub
End Class
