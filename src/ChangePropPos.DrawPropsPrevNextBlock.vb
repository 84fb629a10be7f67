' Handles block navigation, undoing span edits and drawing prop diagrams for this form, all
' through shared module-level state. XCount is the block being shown, and every handler reads or
' moves it before redrawing. The navigation handlers store the MustReAnalyse flag against the
' block being left before changing XCount, then redraw output, propped set and navigation for the
' new block. The undo handler copies every Prev* array back over the live block arrays, then
' closes this form and the output form and redraws from block 1. DrawProps paints one scaled
' diagram per hidden picture box, with a shape chosen by PropType.
Imports System.Math
Partial Public Class ChangePropPos
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any runtime error jumps to errhand, so a failure part way through the restore can leave
        ' some blocks restored and others not.
        On Error GoTo errhand
        ' Moving focus to Button1 takes it off whichever control was being edited, so that
        ' control's Leave and Validating handlers run before the arrays are copied.
        Button1.Focus()
        If Button1.Focused Then

        End If
        Dim j, i As Short

        ' Undo pass over every block. Span counts are restored first, because the inner loop bound
        ' SpansInBlock(j) must use the saved count and not the edited one.
        For j = 1 To NoofBlocks
            SpansInBlock(j) = PrevNoofSpans(j)
            For i = 1 To SpansInBlock(j)
                BlockSpan(j, i) = PrevBlockSpan(j, i)
                BlockSupportWidth(j, i) = PrevSupportWidth(j, i)
                BlockBearing(j, i) = PrevBlockBearing(j, i)
                BlockSlabDepth(j, i) = PrevSlabDepth(j, i)
                OriginalSpanNo(j, i) = PrevOriginalSpanNo(j, i)
                ' Supports outnumber spans by one, so on the last span the closing support at
                ' index i+1 is also restored. A block with 3 spans restores supports 1 to 4.
                If i = SpansInBlock(j) Then
                    BlockSupportWidth(j, i + 1) = PrevSupportWidth(j, i + 1)
                    BlockBearing(j, i + 1) = PrevBlockBearing(j, i + 1)
                End If
                ' Prop counts are keyed by the restored original span number, not by block and
                ' position, so the same span keeps its count even if it has moved within the
                ' block.
                NoofProps(OriginalSpanNo(j, i)) = PrevNoofProps(OriginalSpanNo(j, i))
            Next
        Next
        ' Text boxes are refreshed for the block still held in XCount, before XCount is reset
        ' below. Spans are rounded to one decimal, for example 3.46 gives Int(35.1)/10 = 3.5.
        For i = 1 To SpansInBlock(XCount)
            txtBlockSpan(i).Text = Int(BlockSpan(XCount, i) * 10 + 0.5) / 10
        Next
        ' This form and the output form are closed, and the output form reference is cleared, so
        ' DrawOutputFmwk starts again from block 1.
        Close()
        FormworkAnalOutputForm.Close()
        FormworkAnalOutputForm = Nothing
        XCount = 1
        DrawOutputFmwk()
        Exit Sub
errhand:
        ' A cancel by the user ends the handler quietly. Any other error is shown, followed by an
        ' advice message and a call to SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub toolNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo errhand
        Button1.Focus()
        If Button1.Focused Then

        End If
        ' Stores the current MustReAnalyse state against the block being left, then clears it so
        ' the next block starts unflagged. XCount must not change before this step, or the flag
        ' would be filed under the wrong block.
        If MustReAnalyse = True Then
            MustReanalyseBlock(XCount) = True
        Else
            MustReanalyseBlock(XCount) = False
        End If
        MustReAnalyse = False
        ' XCount is incremented with no range check here, so this handler needs a next block to
        ' exist.
        XCount = XCount + 1
        DrawOutputFmwk()
        DrawProppedSet()
        SetPrevNext()
        Exit Sub
errhand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub toolPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo errhand
        Button1.Focus()
        If Button1.Focused Then

        End If
        If MustReAnalyse = True Then
            MustReanalyseBlock(XCount) = True
        Else
            MustReanalyseBlock(XCount) = False
        End If
        MustReAnalyse = False
        ' Same flag handling as the forward step, but moves to the previous block. XCount is
        ' decremented with no range check, so block 1 must not be current when this runs.
        XCount = XCount - 1
        DrawOutputFmwk()
        DrawProppedSet()
        SetPrevNext()
        Exit Sub
errhand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    ''' <summary>
    ''' Only hidden picture boxes 2 to 11 get new images; visible ones keep what they show. Array
    ''' slots 0 and 1 are never used. Sizes scale by widthfac and heightfac, and beam lengths by A
    ''' times ScaleDrawLength.
    ''' </summary>
    Public Sub DrawProps()
        Dim frmpropics(11) As Bitmap
        Dim gg(11) As Graphics
        Dim mypen(11) As Pen
        Dim rect0(11) As Rectangle
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim xx As Integer = 0
        Dim yy As Integer = 0
        ' The drawing scale is reset from the hidden value before any beam length is multiplied by
        ' it.
        ScaleDrawLength = ScaleDrawLengthHidden
        Dim j As Integer
        For j = 2 To 11
            If picprop(j).Visible = False Then
                Dim oldImage As Image = picprop(j).Image
                ' Post prop: a 210 by 250 bitmap holding a 200 by 30 red head outline at the top,
                ' plus a thin line down its centre at x = 100 to a depth of 200.
                If PropType = PropTypes.PostProp Then
                    frmpropics(j) = New Bitmap(CInt(210 * widthfac), CInt(250 * heightfac))
                    gg(j) = Graphics.FromImage(frmpropics(j))

                    mypen(j) = New Pen(Brushes.Blue, 1)
                    ' The frame is one scaled unit smaller than the bitmap so its right and bottom
                    ' edges fall inside the image.
                    rect0(j) = New Rectangle(0, 0, frmpropics(j).Width - 1 * widthfac, frmpropics(j).Height - 1 * heightfac)

                    DrawGraphicArea(gg(j), rect0(j))

                    picprop(j).Image = frmpropics(j)
                    mypen(j).Width = 2
                    mypen(j).Color = Color.Red

                    x = 0 : y = 0 : xx = 200 * widthfac : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 200 * widthfac : y = 0 : xx = 200 * widthfac : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 200 * widthfac : y = 30 * heightfac : xx = 0 : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 0 : y = 30 * heightfac : xx = 0 : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    mypen(j).Width = 1
                    x = 100 * widthfac : y = 0 : xx = 100 * widthfac : yy = 200 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                ElseIf PropType = PropTypes.SingleBeam Then

                    picprop(j).Width = A * ScaleDrawLength + 300 * widthfac
                    frmpropics(j) = New Bitmap(CInt(A * ScaleDrawLength + 300 * widthfac - 7 * widthfac), CInt(300 * heightfac))
                    gg(j) = Graphics.FromImage(frmpropics(j))

                    mypen(j) = New Pen(Brushes.Blue, 1)
                    rect0(j) = New Rectangle(0, 0, frmpropics(j).Width - 1 * widthfac, frmpropics(j).Height - 1 * heightfac)

                    DrawGraphicArea(gg(j), rect0(j))

                    picprop(j).Image = frmpropics(j)
                    mypen(j).Color = Color.Red

                    mypen(j).Width = 2
                    x = 0 : y = 0 : xx = 200 * widthfac : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 200 * widthfac : y = 0 : xx = 200 * widthfac : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 200 * widthfac : y = 30 * heightfac : xx = 0 : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 0 : y = 30 * heightfac : xx = 0 : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 0 : y = 0 : xx = A * ScaleDrawLength + 200 * widthfac : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 200 * widthfac : y = 0 : xx = A * ScaleDrawLength + 200 * widthfac : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 200 * widthfac : y = 30 * heightfac : xx = A * ScaleDrawLength + 0 : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 0 : y = 30 * heightfac : xx = A * ScaleDrawLength + 0 : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    ' Centre lines at x = 100 and x = A*ScaleDrawLength + 100 run the full 300
                    ' height. A beam line at y = 140 joins them, and one diagonal drops from each
                    ' joint toward the side away from the other prop.
                    mypen(j).Width = 1
                    x = 100 * widthfac : y = 0 : xx = 100 * widthfac : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 100 * widthfac : y = 140 * heightfac : xx = 200 * widthfac : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 100 * widthfac : y = 140 * heightfac : xx = A * ScaleDrawLength + 100 * widthfac : yy = 140 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 100 * widthfac : y = 0 : xx = A * ScaleDrawLength + 100 * widthfac : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 100 * widthfac : y = 140 * heightfac : xx = A * ScaleDrawLength : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                ElseIf PropType = PropTypes.DoubleBeam Then
                    picprop(j).Width = 2 * A * ScaleDrawLength + 300 * widthfac
                    frmpropics(j) = New Bitmap(CInt(2 * A * ScaleDrawLength + 300 * widthfac - 7 * widthfac), CInt(300 * heightfac))
                    gg(j) = Graphics.FromImage(frmpropics(j))

                    mypen(j) = New Pen(Brushes.Blue, 1)
                    rect0(j) = New Rectangle(0, 0, frmpropics(j).Width - 1 * widthfac, frmpropics(j).Height - 1 * heightfac)

                    DrawGraphicArea(gg(j), rect0(j))

                    picprop(j).Image = frmpropics(j)
                    mypen(j).Color = Color.Red
                    mypen(j).Width = 2

                    x = 0 : y = 0 : xx = 200 * widthfac : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 200 * widthfac : y = 0 : xx = 200 * widthfac : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 200 * widthfac : y = 30 * heightfac : xx = 0 : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 0 : y = 30 * heightfac : xx = 0 : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 0 : y = 0 : xx = A * ScaleDrawLength + 200 * widthfac : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 200 * widthfac : y = 0 : xx = A * ScaleDrawLength + 200 * widthfac : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 200 * widthfac : y = 30 * heightfac : xx = A * ScaleDrawLength + 0 : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 0 : y = 30 * heightfac : xx = A * ScaleDrawLength + 0 : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 2 * A * ScaleDrawLength + 0 : y = 0 : xx = 2 * A * ScaleDrawLength + 200 * widthfac : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 2 * A * ScaleDrawLength + 200 * widthfac : y = 0 : xx = 2 * A * ScaleDrawLength + 200 * widthfac : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 2 * A * ScaleDrawLength + 200 * widthfac : y = 30 * heightfac : xx = 2 * A * ScaleDrawLength + 0 : yy = 30 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 2 * A * ScaleDrawLength + 0 : y = 30 * heightfac : xx = 2 * A * ScaleDrawLength + 0 : yy = 0
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    mypen(j).Width = 1
                    x = 100 * widthfac : y = 0 : xx = 100 * widthfac : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 100 * widthfac : y = 140 * heightfac : xx = 200 * widthfac : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 100 * widthfac : y = 140 * heightfac : xx = A * ScaleDrawLength + 100 * widthfac : yy = 140 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 100 * widthfac : y = 0 : xx = A * ScaleDrawLength + 100 * widthfac : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 100 * widthfac : y = 140 * heightfac : xx = A * ScaleDrawLength : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)
                    ' Second diagonal of the middle prop, mirroring the one drawn just above it.
                    x = A * ScaleDrawLength + 100 * widthfac : y = 140 * heightfac : xx = A * ScaleDrawLength + 200 * widthfac : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = A * ScaleDrawLength + 100 * widthfac : y = 140 * heightfac : xx = 2 * A * ScaleDrawLength + 100 * widthfac : yy = 140 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 2 * A * ScaleDrawLength + 100 * widthfac : y = 0 : xx = 2 * A * ScaleDrawLength + 100 * widthfac : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)

                    x = 2 * A * ScaleDrawLength + 100 * widthfac : y = 140 * heightfac : xx = 2 * A * ScaleDrawLength : yy = 300 * heightfac
                    DrawLine(gg(j), mypen(j), x, y, xx, yy)
                End If
                ' Graphics and pen are disposed for every box handled, and the null checks cover a
                ' PropType that matches no branch. The new bitmap is kept because the picture box
                ' now shows it. The old image is disposed only when it has actually been replaced.
                If gg(j) IsNot Nothing Then gg(j).Dispose()
                If mypen(j) IsNot Nothing Then mypen(j).Dispose()
                If oldImage IsNot Nothing AndAlso oldImage IsNot picprop(j).Image Then oldImage.Dispose()
            End If
        Next

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closes this form without restoring or redrawing anything.
        Me.Close()
    End Sub

    Private Sub PrevBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrevBlock.Click
        On Error GoTo errhand
        Button1.Focus()
        If Button1.Focused Then

        End If
        ' Same sequence as toolPrev_Click: the flag is filed against the block being left, XCount
        ' goes down by one, and the form is redrawn. It has the same need for an earlier block to
        ' exist.
        If MustReAnalyse = True Then
            MustReanalyseBlock(XCount) = True
        Else
            MustReanalyseBlock(XCount) = False
        End If
        MustReAnalyse = False
        XCount = XCount - 1
        DrawOutputFmwk()
        DrawProppedSet()
        SetPrevNext()
        Exit Sub
errhand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub NextBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextBlock.Click
        On Error GoTo errhand
        Button1.Focus()
        If Button1.Focused Then

        End If
        ' Same sequence as toolNext_Click: the flag is filed against the current block before
        ' XCount goes up by one, then the three redraw calls run for the new block.
        If MustReAnalyse = True Then
            MustReanalyseBlock(XCount) = True
        Else
            MustReanalyseBlock(XCount) = False
        End If
        MustReAnalyse = False
        XCount = XCount + 1
        DrawOutputFmwk()
        DrawProppedSet()
        SetPrevNext()
        Exit Sub
errhand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
End Class
