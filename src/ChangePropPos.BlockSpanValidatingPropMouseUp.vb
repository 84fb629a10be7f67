Partial Public Class ChangePropPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The values of SpanInputCheck.PropType: 1 single props, 2 frames of one bay (two props),
    ''' 3 frames of two bays (three props).
    ''' </summary>
    Public Enum PropTypes
        PostProp = 1
        SingleBeam = 2
        DoubleBeam = 3
    End Enum

    ''' <summary>
    ''' Upper bound of the control arrays. The prop boxes run _picProp_1 to _picProp_11, one more
    ''' than the ten spans of a block, so the bound is 11.
    ''' </summary>
    Const MAX_SPANS As Short = 11

    ''' <summary>
    ''' A typed span moves the prop (or frame) at one of its ends, so the span on the other side of
    ''' that prop takes the difference and the original span keeps its length.
    ''' </summary>
    Private Sub txtBlockSpan_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtBlockSpan_1.Validating, _txtBlockSpan_2.Validating, _txtBlockSpan_3.Validating, _txtBlockSpan_4.Validating, _txtBlockSpan_5.Validating, _txtBlockSpan_6.Validating, _txtBlockSpan_7.Validating, _txtBlockSpan_8.Validating, _txtBlockSpan_9.Validating, _txtBlockSpan_10.Validating
        Dim Index, Other, k As Short
        Dim NewSpan, OtherSpan As Double
        Dim strLblName As String
        strLblName = "_txtBlockSpan_"
        Index = eventSender.name.substring(strLblName.Length, eventSender.name.length - strLblName.Length)
        On Error GoTo TxtValidateErr
        ' A box past the block's spans stands for no span (it may still hold its designer text).
        If Index > SpansInBlock(XCount) Then Exit Sub
        If Not IsNumeric(txtBlockSpan(Index).Text) Then
            msg = MsgBox("Span length must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            GoTo PutBack
        End If
        NewSpan = CDbl(txtBlockSpan(Index).Text)
        ' The box shows the span to one decimal, so an unchanged box changes nothing.
        If NewSpan = Int(BlockSpan(XCount, Index) * 10 + 0.5) / 10 Then Exit Sub
        ChangeValue = NewSpan - BlockSpan(XCount, Index)
        k = PropType
        If k < 1 Then k = 1
        ' The prop at the right end is moved if there is one, else the one at the left end.
        Other = 0
        If Index < SpansInBlock(XCount) Then
            If OriginalSpanNo(XCount, Index + 1) = OriginalSpanNo(XCount, Index) Then Other = Index + k
        End If
        If Other = 0 And Index > 1 Then
            If OriginalSpanNo(XCount, Index - 1) = OriginalSpanNo(XCount, Index) Then Other = Index - k
        End If
        If Other < 1 Or Other > SpansInBlock(XCount) Then Other = 0
        OtherSpan = NewSpan
        If Other > 0 Then OtherSpan = BlockSpan(XCount, Other) - ChangeValue
        If NewSpan <= 0 Or OtherSpan <= 0 Then
            msg = MsgBox("Error - Span cannot be zero or negative", , "Obsatra JalroLia® Slab Designer™")
            GoTo PutBack
        End If
        If NewSpan <= 100 Or OtherSpan <= 100 Then
            msg = MsgBox("Error - span is too small", , "Obsatra JalroLia® Slab Designer™")
            GoTo PutBack
        End If
        BlockSpan(XCount, Index) = NewSpan
        If Other > 0 Then BlockSpan(XCount, Other) = OtherSpan
        MustReAnalyse = True
        DrawProppedSet()
        DrawProps()
        Exit Sub
PutBack:
        txtBlockSpan(Index).Text = Int(BlockSpan(XCount, Index) * 10 + 0.5) / 10
        eventArgs.Cancel = True
        Exit Sub
TxtValidateErr:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
        End If
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    ''' <summary>
    ''' Ends a drag. A prop of the block moves between its two spans; the added prop or frame
    ''' (the box after the block's props) goes into the span under its first post. A drop that
    ''' leaves no room puts the box back where the drag started.
    ''' </summary>
    Private Sub picProp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _picProp_1.MouseUp, _picProp_2.MouseUp, _picProp_3.MouseUp, _picProp_4.MouseUp, _picProp_5.MouseUp, _picProp_6.MouseUp, _picProp_7.MouseUp, _picProp_8.MouseUp, _picProp_9.MouseUp, _picProp_10.MouseUp, _picProp_11.MouseUp
        On Error GoTo ErrHandler
        Dim picprop_Name As String
        Dim Index, k, s, j As Short
        Dim RightLength As Double
        If Not dragging Or e.Button = System.Windows.Forms.MouseButtons.Right Then Exit Sub
        dragging = False
        picprop_Name = "_picProp_"
        Index = sender.name.substring(picprop_Name.length, sender.name.length - picprop_Name.length)
        If picprop(Index).Location.X = OldXCoord And picprop(Index).Location.Y = OldYCoord Then Exit Sub
        k = PropType
        If k < 1 Then k = 1
        ' The first post stands 100 units in from the box's left edge; the block starts 300 units in.
        Xcoord = (picprop(Index).Left + 100 * widthfac - 300 * widthfac) / ScaleDrawLengthHidden
        LeftLength = 0
        If Index > SpansInBlock(XCount) Then
            s = 1
            Do While s < SpansInBlock(XCount) And Xcoord > LeftLength + BlockSpan(XCount, s)
                LeftLength = LeftLength + BlockSpan(XCount, s)
                s = s + 1
            Loop
            RightLength = BlockSpan(XCount, s) - (Xcoord - LeftLength) - (k - 1) * A
            If Xcoord <= LeftLength Or RightLength <= 0 Then GoTo PutBack
            For j = SpansInBlock(XCount) To s + 1 Step -1
                BlockSpan(XCount, j + k) = BlockSpan(XCount, j)
                BlockSlabDepth(XCount, j + k) = BlockSlabDepth(XCount, j)
                OriginalSpanNo(XCount, j + k) = OriginalSpanNo(XCount, j)
            Next j
            For j = SpansInBlock(XCount) + 1 To s + 1 Step -1
                BlockSupportWidth(XCount, j + k) = BlockSupportWidth(XCount, j)
                BlockBearing(XCount, j + k) = BlockBearing(XCount, j)
                BlockSupIntEndCont(XCount, j + k) = BlockSupIntEndCont(XCount, j)
            Next j
            ' The new props take supports s + 1 to s + k; the frame bays between them are A wide.
            For j = 1 To k
                BlockSpan(XCount, s + j) = A
                BlockSupportWidth(XCount, s + j) = PropWidth
                BlockBearing(XCount, s + j) = PropWidth
                BlockSupIntEndCont(XCount, s + j) = 0
                BlockSlabDepth(XCount, s + j) = BlockSlabDepth(XCount, s)
                OriginalSpanNo(XCount, s + j) = OriginalSpanNo(XCount, s)
            Next j
            BlockSpan(XCount, s + k) = RightLength
            BlockSpan(XCount, s) = Xcoord - LeftLength
            NoofProps(OriginalSpanNo(XCount, s)) = NoofProps(OriginalSpanNo(XCount, s)) + 1
            SpansInBlock(XCount) = SpansInBlock(XCount) + k
        Else
            ' Span Index - 1 is on the left of the prop, span Index + k - 1 on the right of it.
            For j = 1 To Index - 2
                LeftLength = LeftLength + BlockSpan(XCount, j)
            Next j
            RightLength = BlockSpan(XCount, Index - 1) + BlockSpan(XCount, Index + k - 1) - (Xcoord - LeftLength)
            If Xcoord <= LeftLength Or RightLength <= 0 Then GoTo PutBack
            BlockSpan(XCount, Index - 1) = Xcoord - LeftLength
            BlockSpan(XCount, Index + k - 1) = RightLength
        End If
        MustReAnalyse = True
        DrawProppedSet()
        DrawProps()
        Exit Sub
PutBack:
        picprop(Index).Location = New Point(OldXCoord, OldYCoord)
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

    ''' <summary>
    ''' Deletes the prop or frame last right-clicked (PropBeingMoved): the spans on both sides of
    ''' it, and the bays of a frame, become one span. The added prop not yet placed is only hidden.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Dim d, k, j As Short
        d = PropBeingMoved
        k = PropType
        If k < 1 Then k = 1
        If d > SpansInBlock(XCount) Then
            picprop(d).Visible = False
        ElseIf d > 1 Then
            For j = d To d + k - 1
                BlockSpan(XCount, d - 1) = BlockSpan(XCount, d - 1) + BlockSpan(XCount, j)
            Next j
            For j = d To SpansInBlock(XCount) - k
                BlockSpan(XCount, j) = BlockSpan(XCount, j + k)
                BlockSlabDepth(XCount, j) = BlockSlabDepth(XCount, j + k)
                OriginalSpanNo(XCount, j) = OriginalSpanNo(XCount, j + k)
            Next j
            For j = d To SpansInBlock(XCount) + 1 - k
                BlockSupportWidth(XCount, j) = BlockSupportWidth(XCount, j + k)
                BlockBearing(XCount, j) = BlockBearing(XCount, j + k)
                BlockSupIntEndCont(XCount, j) = BlockSupIntEndCont(XCount, j + k)
            Next j
            NoofProps(OriginalSpanNo(XCount, d - 1)) = NoofProps(OriginalSpanNo(XCount, d - 1)) - 1
            SpansInBlock(XCount) = SpansInBlock(XCount) - k
            MustReAnalyse = True
        End If
        DrawProppedSet()
        DrawProps()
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
