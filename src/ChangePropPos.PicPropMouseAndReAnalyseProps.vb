' Lets the user drag, delete and add the prop pictures of a formwork block, then re-run the
' analysis and design of every block. Each prop is one of eleven picture boxes named "_picProp_"
' plus a number, and the mouse handlers recover that number from the sender's name. MouseDown
' records the grab point and sets dragging, and MouseMove then shifts the picture by the pointer
' offset. toolAdd_Click shows and draws a new prop and sets MustReAnalyse, which also allows
' vertical dragging. toolReAnalyse_Click validates and re-analyses the current block, then each
' other flagged block, with ReAnalyseProps leaving XCount back on CurrentX each time.
Partial Public Class ChangePropPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by ReAnalyseProps when a span of the current block fails validation, and read by
    ''' toolReAnalyse_Click to stop before closing the form.
    ''' </summary>
    Private SpanCheckFailed As Boolean

    Private Sub picProp_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _picProp_1.MouseDown, _picProp_2.MouseDown, _picProp_3.MouseDown, _picProp_4.MouseDown, _picProp_5.MouseDown, _picProp_6.MouseDown, _picProp_7.MouseDown, _picProp_8.MouseDown, _picProp_9.MouseDown, _picProp_10.MouseDown, _picProp_11.MouseDown
        On Error GoTo ErrHandler
        Dim picprop_Name As String
        Dim Index As Short
        picprop_Name = "_picProp_"
        ' The prop number is the text after the prefix, e.g. "_picProp_7": the prefix has length
        ' 9, the name has length 10, so Substring(9, 1) gives "7" and Index 7; a name without a
        ' numeric tail raises an error caught below.
        Index = CInt(eventSender.name.substring(picprop_Name.length, eventSender.name.length - picprop_Name.length))

        PropBeingMoved = Index

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            ' A right click opens the delete menu on the clicked prop, converting the screen
            ' cursor position into that prop's client coordinates.
            PicPropDelete.Show(picprop(Index), picprop(Index).PointToClient(Cursor.Position))
        Else
            ' The grab point is kept in the prop's own coordinates so MouseMove can keep the same
            ' spot of the picture under the cursor.
            beginX = eventArgs.X
            beginY = eventArgs.Y

            OldXCoord = picprop(Index).Location.X
            OldYCoord = picprop(Index).Location.Y

            DragX = beginX
            ' DragY and DrgY hold the grab point in parent coordinates (prop Left/Top plus the
            ' offset inside the prop).
            DragY = picprop(Index).Left + beginX
            DrgY = picprop(Index).Top + beginY

            dragging = True
        End If
        Exit Sub
ErrHandler:
        ' A cancel raised during the handler is recognised by its message text and ignored; any
        ' other error is shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub picProp_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _picProp_1.MouseMove, _picProp_2.MouseMove, _picProp_3.MouseMove, _picProp_4.MouseMove, _picProp_5.MouseMove, _picProp_6.MouseMove, _picProp_7.MouseMove, _picProp_8.MouseMove, _picProp_9.MouseMove, _picProp_10.MouseMove, _picProp_11.MouseMove
        On Error GoTo ErrHandler

        Dim picprop_Name As String
        Dim Index As Short

        ' Right-button movement never drags, since the right button is used for the delete menu.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        picprop_Name = "_picProp_"
        Index = CInt(sender.name.substring(picprop_Name.length, sender.name.length - picprop_Name.length))

        PropBeingMoved = Index
        If dragging Then

            If Not MustReAnalyse Then
                ' e.X is relative to the prop, which moves with the cursor, so adding e.X - beginX
                ' keeps the grab point fixed: prop at X 200 grabbed at 15, pointer now at 25,
                ' gives new X 210.
                picprop(Index).Location = New Point((picprop(Index).Location.X + e.X - beginX), picprop(Index).Location.Y)
            Else
                ' Once MustReAnalyse is set (after a prop is added) the prop may move vertically
                ' as well, using the same offset rule with beginY.
                picprop(Index).Location = New Point((picprop(Index).Location.X + e.X - beginX), (picprop(Index).Location.Y + e.Y - beginY))
            End If

        End If
        Exit Sub

ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    Private Sub toolReAnalyse_Click(ByVal sender As Object, ByVal e As EventArgs)

        Button1.Focus()

        If Button1.Focused Then

        End If

        ' CurrentX remembers the block on show; ReAnalyseProps redraws it at the end and leaves
        ' XCount back on it.
        CurrentX = XCount
        ReAnalyseProps()
        ' A failed span check leaves the form open with focus on the offending span box.
        If SpanCheckFailed Then
            Exit Sub
        End If

        ' Each other block flagged for re-analysis is made current and re-analysed;
        ' SpanCheckFailed is not read inside this loop, so every flagged block is attempted in
        ' turn.
        For CurrentY As Integer = 1 To NoofBlocks
            If Not CurrentX = CurrentY Then
                If MustReanalyseBlock(CurrentY) = True Then
                    XCount = CurrentY
                    ReAnalyseProps()
                End If
            End If
        Next CurrentY

        Me.Close()
    End Sub


    ''' <summary>
    ''' Validates the spans of block XCount, then re-analyses the formwork and re-designs all
    ''' blocks, leaving XCount on CurrentX, which the caller must set first.
    ''' </summary>
    Public Sub ReAnalyseProps()

        On Error GoTo Err_Hand

        SpanCheckFailed = False
        ' Spans of zero or less and spans up to 100 get separate messages, e.g. a span of 80
        ' passes the first test and fails the second; the first failure stops the whole routine.
        For X As Short = 1 To SpansInBlock(XCount)
            If BlockSpan(XCount, X) <= 0 Then
                msg = MsgBox("Error - Span cannot be zero or negative", , "Obsatra JalroLia® Slab Designer™")
                txtBlockSpan(X).Focus()
                SpanCheckFailed = True
                Exit Sub
            End If
            If BlockSpan(XCount, X) <= 100 Then
                msg = MsgBox("Error - span is too small", , "Obsatra JalroLia® Slab Designer™")
                txtBlockSpan(X).Focus()
                SpanCheckFailed = True
                Exit Sub
            End If
        Next X

        ReAnalyse = 1
        ReDesign = 0
        MoveProps = True ' MUST DO THIS so the interception check is done - as Quickstartupdate is true this means the check procedure is passed
        MovePropsThisTime = True
        ' Arrays are re-dimensioned before AnalyseFmwk, which runs once for the whole project
        ' before the per-block design loop.
        ReDimensioningArraysFmwk()
        AnalyseFmwk()
        XCount = 1
        For XMain As Integer = 1 To NoofBlocks
            ' DesignOK is preset to 1 and read back after DesignFormwork, so a block reads "Design
            ' NOT OK" only when the call leaves it at 0.
            DesignOK(XMain) = 1
            XCount = XMain
            DesignFormwork()
            If DesignOK(XMain) = 0 Then
                Thismsg(XMain) = "Design NOT OK"
            Else
                Thismsg(XMain) = "Design OK"
            End If
        Next XMain

        ' Block 1 is drawn first and then the block that was on show, so the output ends on
        ' CurrentX, which SetPrevNext then uses.
        XCount = 1
        DrawOutputFmwk()
        XCount = CurrentX
        DrawOutputFmwk()

        SetPrevNext()
        Exit Sub
Err_Hand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If


    End Sub

    ''' <summary>
    ''' Later tests override earlier ones, so the order matters: with one block, XCount = 1 first
    ''' shows Next, then XCount = NoofBlocks shows Prev, and the last test hides both.
    ''' </summary>
    Private Sub SetPrevNext()
        If XCount = 1 Then
            PrevBlock.Visible = False
            NextBlock.Visible = True
        End If

        If XCount > 1 And XCount < NoofBlocks Then
            PrevBlock.Visible = True
            NextBlock.Visible = True
        End If

        If XCount = NoofBlocks Then
            PrevBlock.Visible = True
            NextBlock.Visible = False
        End If

        If XCount = 1 And XCount = NoofBlocks Then
            PrevBlock.Visible = False
            NextBlock.Visible = False
        End If

        With FormworkAnalOutputForm
            ' For block 2 of 5 the label reads "Current Block: 2 of (5)".
            .lblCurrentSpan.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        End With
    End Sub

    Private Sub toolAdd_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim mBitmap(11) As Bitmap 'Picturebox image
        Dim mGraphics(11) As Graphics 'Picturebox graphics
        Dim mPen(11) As Pen
        Dim mRect(11) As Rectangle

        Dim x1 As Integer = 0
        Dim y1 As Integer = 0
        Dim x2 As Integer = 0
        Dim y2 As Integer = 0

        On Error GoTo Err_Hand

        Button1.Focus()

        If Button1.Focused Then

        End If

        ResetPropValues()

        AddingProp = 1
        ' The new prop uses the picture after the span props, e.g. 3 spans gives picprop(5); it
        ' starts at 100 scaled units from the top.
        n = SpansInBlock(XCount) + 2
        picprop(n).Top = 100.0 * heightfac
        picprop(n).Visible = True
        ' PropType 1 keeps the prop picture as it is; only types 2 and 3 redraw it.
        If PropType = 1 Then '"Adjustable" Then
        ElseIf PropType = 2 Then '"Frame" Then

            ' PropFrameWidth 1 to 4 picks 1200, 1500, 1800 or 2400 for A; any other value leaves A
            ' as it was.
            If PropFrameWidth = 1 Then A = 1200.0
            If PropFrameWidth = 2 Then A = 1500.0
            If PropFrameWidth = 3 Then A = 1800.0
            If PropFrameWidth = 4 Then A = 2400.0

            ' The old image is disposed before the picture gets a new bitmap of the new size.
            picprop(n).Image.Dispose()
            picprop(n).Width = A * ScaleDrawLength + 300.0 * widthfac ' frame is this wide but is scaled so it will fit in the span space
            picprop(n).Height = 350.0 * heightfac

            ' The bitmap is 7 scaled units narrower than the picture box; with A 1200,
            ' ScaleDrawLength 0.1 and widthfac 1 the box is 420 wide and the bitmap 413.
            mBitmap(n) = New Bitmap(CInt(A * ScaleDrawLength + 300.0 * widthfac - 7.0 * widthfac), CInt(350.0 * heightfac))
            mGraphics(n) = Graphics.FromImage(mBitmap(n))
            mPen(n) = New Pen(Brushes.Blue, 1)
            mRect(n) = New Rectangle(0, 0, CInt(mBitmap(n).Width - 1.0 * widthfac), CInt(mBitmap(n).Height - 1.0 * heightfac))

            DrawGraphicArea(mGraphics(n), mRect(n))

            picprop(n).Image = mBitmap(n)

            ' Two red 200 by 30 outlines are drawn, one at x 0 and one at x A*ScaleDrawLength,
            ' each in 2-pixel pen, followed by the thinner inner lines.
            mPen(n).Color = Color.Red
            mPen(n).Width = 2
            x1 = 0 : y1 = 0 : x2 = CInt(200.0 * widthfac) : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, top left
            x1 = CInt(200.0 * widthfac) : y1 = 0 : x2 = CInt(200.0 * widthfac) : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, right side
            x1 = CInt(200.0 * widthfac) : y1 = CInt(30.0 * heightfac) : x2 = 0 : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, bottom
            x1 = 0 : y1 = CInt(30.0 * heightfac) : x2 = 0 : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, left side, top
            x1 = CInt(A * ScaleDrawLength + 0) : y1 = 0 : x2 = CInt(A * ScaleDrawLength + 200.0 * widthfac) : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, top left
            x1 = CInt(A * ScaleDrawLength + 200.0 * widthfac) : y1 = 0 : x2 = CInt(A * ScaleDrawLength + 200.0 * widthfac) : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, right side
            x1 = CInt(A * ScaleDrawLength + 200.0 * widthfac) : y1 = CInt(30.0 * heightfac) : x2 = CInt(A * ScaleDrawLength + 0) : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, bottom
            x1 = CInt(A * ScaleDrawLength + 0) : y1 = CInt(30.0 * heightfac) : x2 = CInt(A * ScaleDrawLength + 0) : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, left side, top
            ' Each leg gets a 1-pixel vertical at 100 units in, down to 300, and a diagonal from
            ' height 140; a horizontal at 140 joins the two legs.
            mPen(n).Width = 1
            x1 = CInt(100.0 * widthfac) : y1 = 0 : x2 = CInt(100.0 * widthfac) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner line
            x1 = CInt(100.0 * widthfac) : y1 = CInt(140.0 * heightfac) : x2 = CInt(200.0 * widthfac) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner diagonal line
            x1 = CInt(100.0 * widthfac) : y1 = CInt(140.0 * heightfac) : x2 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y2 = CInt(140.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2)

            x1 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y1 = 0 : x2 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner line
            x1 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y1 = CInt(140.0 * heightfac) : x2 = CInt(A * ScaleDrawLength) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner diagonal line

            ' The pen and graphics are disposed, but the bitmap stays alive as the picture's
            ' image.
            mPen(n).Dispose()
            mGraphics(n).Dispose()

            picprop(n).ForeColor = Color.Red

        ElseIf PropType = 3 Then '"Frame2" Then
            ' PropFrameWidth 7 or 8 picks 1200 or 1500; the drawing spans two bays of A, so the
            ' box is 2*A*ScaleDrawLength plus 300 scaled units wide.
            If PropFrameWidth = 7 Then A = 1200.0 / 1.0
            If PropFrameWidth = 8 Then A = 1500.0 / 1.0


            picprop(n).Image.Dispose()
            picprop(n).Width = 2 * A * ScaleDrawLength + 300.0 * widthfac ' frame is this wide but is scaled so it will fit in the span space
            picprop(n).Height = 350.0 * heightfac

            mBitmap(n) = New Bitmap(CInt(2 * A * ScaleDrawLength + 300.0 * widthfac - 7.0 * widthfac), CInt(350.0 * heightfac))

            mGraphics(n) = Graphics.FromImage(mBitmap(n))
            mPen(n) = New Pen(Brushes.Blue, 1)
            mRect(n) = New Rectangle(0, 0, CInt(mBitmap(n).Width - 1.0 * widthfac), CInt(mBitmap(n).Height - 1.0 * heightfac))

            DrawGraphicArea(mGraphics(n), mRect(n))

            picprop(n).Image = mBitmap(n)

            mPen(n).Color = Color.Red
            mPen(n).Width = 2
            ' Three outlines are drawn, at x 0, A*ScaleDrawLength and 2*A*ScaleDrawLength, in the
            ' same 200 by 30 form as the single-bay case.
            x1 = 0 : y1 = 0 : x2 = CInt(200.0 * widthfac) : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, top left
            x1 = CInt(200.0 * widthfac) : y1 = 0 : x2 = CInt(200.0 * widthfac) : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, right side
            x1 = CInt(200.0 * widthfac) : y1 = CInt(30.0 * heightfac) : x2 = 0 : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, bottom
            x1 = 0 : y1 = CInt(30.0 * heightfac) : x2 = 0 : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, left side, top
            x1 = CInt(A * ScaleDrawLength + 0) : y1 = 0 : x2 = CInt(A * ScaleDrawLength + 200.0 * widthfac) : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, top left
            x1 = CInt(A * ScaleDrawLength + 200.0 * widthfac) : y1 = 0 : x2 = CInt(A * ScaleDrawLength + 200.0 * widthfac) : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, right side
            x1 = CInt(A * ScaleDrawLength + 200.0 * widthfac) : y1 = CInt(30.0 * heightfac) : x2 = CInt(A * ScaleDrawLength + 0) : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, bottom
            x1 = CInt(A * ScaleDrawLength + 0) : y1 = CInt(30.0 * heightfac) : x2 = CInt(A * ScaleDrawLength + 0) : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, left side, top
            x1 = CInt(2 * A * ScaleDrawLength + 0) : y1 = 0 : x2 = CInt(2 * A * ScaleDrawLength + 200.0 * widthfac) : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, top left
            x1 = CInt(2 * A * ScaleDrawLength + 200.0 * widthfac) : y1 = 0 : x2 = CInt(2 * A * ScaleDrawLength + 200.0 * widthfac) : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, right side
            x1 = CInt(2 * A * ScaleDrawLength + 200.0 * widthfac) : y1 = CInt(30.0 * heightfac) : x2 = CInt(2 * A * ScaleDrawLength + 0) : y2 = CInt(30.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, bottom
            x1 = CInt(2 * A * ScaleDrawLength + 0) : y1 = CInt(30.0 * heightfac) : x2 = CInt(2 * A * ScaleDrawLength + 0) : y2 = 0
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' outer line, left side, top
            mPen(n).Width = 1
            x1 = CInt(100.0 * widthfac) : y1 = 0 : x2 = CInt(100.0 * widthfac) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner line
            x1 = CInt(100.0 * widthfac) : y1 = CInt(140.0 * heightfac) : x2 = CInt(200.0 * widthfac) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner diagonal line
            x1 = CInt(100.0 * widthfac) : y1 = CInt(140.0 * heightfac) : x2 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y2 = CInt(140.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2)

            x1 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y1 = 0 : x2 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner line
            x1 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y1 = CInt(140.0 * heightfac) : x2 = CInt(A * ScaleDrawLength) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner diagonal line
            ' The middle leg carries diagonals on both sides, and a second horizontal at 140 joins
            ' it to the third leg.
            x1 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y1 = CInt(140.0 * heightfac) : x2 = CInt(A * ScaleDrawLength + 200.0 * widthfac) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2)
            x1 = CInt(A * ScaleDrawLength + 100.0 * widthfac) : y1 = CInt(140.0 * heightfac) : x2 = CInt(2 * A * ScaleDrawLength + 100.0 * widthfac) : y2 = CInt(140.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2)

            x1 = CInt(2 * A * ScaleDrawLength + 100.0 * widthfac) : y1 = 0 : x2 = CInt(2 * A * ScaleDrawLength + 100.0 * widthfac) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner line
            x1 = CInt(2 * A * ScaleDrawLength + 100.0 * widthfac) : y1 = CInt(140.0 * heightfac) : x2 = CInt(2 * A * ScaleDrawLength) : y2 = CInt(300.0 * heightfac)
            DrawLine(mGraphics(n), mPen(n), x1, y1, x2, y2) ' inner diagonal line

            mPen(n).Dispose()
            mGraphics(n).Dispose()

            picprop(n).ForeColor = Color.Red

        End If

        ' Adding is disabled until the analysis reruns, and MustReAnalyse lets the new prop be
        ' dragged vertically in MouseMove.
        AddPropFrame.Enabled = False
        MustReAnalyse = True

        Exit Sub
Err_Hand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

End Class
