' Handles the per-row inputs of the point-load form: a wheel selector, a
' number-of-analysis-positions box and an end-point box for each of the rows numbered 0 to 9.
' Every handler recovers its row from the digits after the control-name prefix, and stored values
' go to one-based arrays at row + 1. TextChanged handlers check each edit as it is typed and keep
' the stored value in step with the text, storing 0 when a box is emptied. Validating handlers
' apply range and geometry limits when focus leaves and clear the box on failure, which fires
' TextChanged again and resets the stored value. The end-point checks read TotalLength, which the
' end-point TextChanged handler recomputes from the span lengths.
Partial Public Class FormPointload
    Inherits System.Windows.Forms.Form

#Region " Control arrays "

#End Region
    Private Sub cmbwheel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmbWheel_0.SelectedIndexChanged, _cmbWheel_1.SelectedIndexChanged, _cmbWheel_2.SelectedIndexChanged, _
        _cmbWheel_3.SelectedIndexChanged, _cmbWheel_4.SelectedIndexChanged, _cmbWheel_5.SelectedIndexChanged, _cmbWheel_6.SelectedIndexChanged, _
        _cmbWheel_7.SelectedIndexChanged, _cmbWheel_8.SelectedIndexChanged, _cmbWheel_9.SelectedIndexChanged
        Dim NamePrefix As String = "_cmbWheel_"
        ' The row number is the text after the prefix, so "_cmbWheel_3" gives 3, and that row's
        ' data sits in slot 4 of the one-based arrays. A control name without digits after the
        ' prefix fails here, before the error handler is set.
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        ' The drawing is hidden on any change to this row.
        picDraw.Visible = False
        On Error GoTo ErrHandler
        ' Entry 0 marks the row as a wheel load and shows its size boxes. Entry 1 clears it, and
        ' any other index (such as -1 for no selection) changes nothing.
        If cmbWheel(Index).SelectedIndex = 0 Then
            Wheel(Index + 1) = True
            txtWheelWidth(Index).Visible = True
            txtWheelLength(Index).Visible = True
            lblWheelWidth.Visible = True
            lblWheelLength.Visible = True
            ' A stored size of 0 means none was kept, so the box keeps its current text. A
            ' positive size is written back into the box when the wheel option is chosen again.
            If WheelWidth(Index + 1) > 0 Then txtWheelWidth(Index).Text = CStr(WheelWidth(Index + 1))
            If WheelLength(Index + 1) > 0 Then txtWheelLength(Index).Text = CStr(WheelLength(Index + 1))
        End If

        If cmbWheel(Index).SelectedIndex = 1 Then
            Wheel(Index + 1) = False
            txtWheelWidth(Index).Visible = False
            txtWheelLength(Index).Visible = False
            ' Zeroing the sizes stops the restore step above from refilling the boxes if the row
            ' is later switched back to a wheel.
            WheelWidth(Index + 1) = 0
            WheelLength(Index + 1) = 0
        End If

        Exit Sub

' The Cancel case is detected by comparing the error's message text, so it depends on that exact
' wording.
ErrHandler:
        'User hit the Cancel button
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        'Unanticipated error
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' Any other runtime error in this handler ends with the project being saved.
        SaveProject()
    End Sub
    Private Sub txtanalpos_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtanalpos_9.TextChanged, _txtanalpos_8.TextChanged, _txtanalpos_7.TextChanged, _
        _txtanalpos_6.TextChanged, _txtanalpos_5.TextChanged, _txtanalpos_4.TextChanged, _txtanalpos_3.TextChanged, _
        _txtanalpos_2.TextChanged, _txtanalpos_1.TextChanged, _txtanalpos_0.TextChanged
        Dim NamePrefix As String = "_txtanalpos_"
        ' The same prefix parsing is used as for the wheel selectors, giving a zero-based row
        ' number.
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        On Error GoTo ErrHandler
        picDraw.Visible = False

        If Len(txtanalpos(Index).Text) > 0 Then
            ' A lone minus sign gets its own message, so it is caught before the numeric test.
            If txtanalpos(Index).Text = "-" Then
                MsgBox("No of positions must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtanalpos(Index).Text = ""
                txtanalpos(Index).Focus()
            Else
                ' Text that is not numeric is removed at once, so the box never holds letters
                ' between keystrokes.
                If Not IsNumeric(txtanalpos(Index).Text) Then
                    MsgBox("No of positions must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtanalpos(Index).Text = ""
                    txtanalpos(Index).Focus()
                Else
                    ' A fractional entry such as "2.5" gives Val 2.5 against Int 2, so it is
                    ' refused. "3" and "3.0" both pass.
                    If Val(txtanalpos(Index).Text) <> Int(Val(txtanalpos(Index).Text)) Then
                        MsgBox("No of positions must be a whole number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtanalpos(Index).Text = ""
                        txtanalpos(Index).Focus()
                    Else
                        ' The whole-number text is stored as a Short. A value outside the Short
                        ' range raises an error that reaches ErrHandler.
                        MovLdAnalPos(Index + 1) = CShort(txtanalpos(Index).Text)
                        ' Negative whole numbers such as "-3" pass the numeric and whole-number
                        ' tests, so they are caught here and the stored count is reset to 0.
                        If MovLdAnalPos(Index + 1) < 0 Then
                            MsgBox("No of positions must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            txtanalpos(Index).Text = ""
                            txtanalpos(Index).Focus()
                            MovLdAnalPos(Index + 1) = 0
                        Else
                            If MovLdAnalPos(Index + 1) >= -0.000001 Then
                                MovLdAnalPos(Index + 1) = CShort(txtanalpos(Index).Text)
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' An empty box, including one emptied by the checks in this handler or by Validating,
            ' stores a count of 0.
            MovLdAnalPos(Index + 1) = 0
        End If

        Exit Sub

ErrHandler:
        'User hit the Cancel button
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        'Unanticipated error
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
    Private Sub txtanalpos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtanalpos_9.Click, _txtanalpos_8.Click, _txtanalpos_7.Click, _
        _txtanalpos_6.Click, _txtanalpos_5.Click, _txtanalpos_4.Click, _txtanalpos_3.Click, _
        _txtanalpos_2.Click, _txtanalpos_1.Click, _txtanalpos_0.Click
        Dim NamePrefix As String = "_txtanalpos_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        picDraw.Visible = False
    End Sub
    Private Sub txtanalpos_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtanalpos_9.KeyPress, _txtanalpos_8.KeyPress, _txtanalpos_7.KeyPress, _
        _txtanalpos_6.KeyPress, _txtanalpos_5.KeyPress, _txtanalpos_4.KeyPress, _txtanalpos_3.KeyPress, _
        _txtanalpos_2.KeyPress, _txtanalpos_1.KeyPress, _txtanalpos_0.KeyPress
        ' Enter is turned into a Tab so focus moves to the next box, which also runs this box's
        ' Validating handler.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtanalpos_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        If KeyAscii = 13 Then 'press key ENTER then send Tab
            SendKeys.Send("{tab}")
            ' Setting the code to 0 marks the key as handled, so the Enter itself never reaches
            ' the text box.
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtanalpos_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtanalpos_9.Validating, _txtanalpos_8.Validating, _txtanalpos_7.Validating, _
        _txtanalpos_6.Validating, _txtanalpos_5.Validating, _txtanalpos_4.Validating, _txtanalpos_3.Validating, _
        _txtanalpos_2.Validating, _txtanalpos_1.Validating, _txtanalpos_0.Validating
        ' Cancel is copied to a local so that both the normal path and the error path write it
        ' back at EventExitSub.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NamePrefix As String = "_txtanalpos_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))

        On Error GoTo ErrHandler

        ' Limits are checked only on a non-empty box that is on show. An empty or hidden box
        ' passes without a message.
        If Len(txtanalpos(Index).Text) > 0 And txtanalpos(Index).Visible = True Then
            ' The accepted range is 2 to 20 inclusive. For example, 21 is refused here and 1 is
            ' refused by the next test.
            If Val(txtanalpos(Index).Text) > 20 Then
                MsgBox("Too many positions to analyse, maximum value 20", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                Cancel = True
                ' Clearing the text fires TextChanged, which then stores a count of 0 for this
                ' row.
                txtanalpos(Index).Text = ""
                txtanalpos(Index).Focus()
            Else
                If Val(txtanalpos(Index).Text) < 2 Then
                    MsgBox("Please increase no of positions, minimum value 2", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    Cancel = True
                    txtanalpos(Index).Text = ""
                    txtanalpos(Index).Focus()
                End If
            End If
        End If

        ' This jump skips the error handler so that the normal path also reaches the Cancel
        ' write-back.
        GoTo EventExitSub
ErrHandler:
        'User hit the Cancel button
        If ErrorToString(Err.Number) = "Cancel was selected." Then GoTo EventExitSub
        'Unanticipated error
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtendpoint_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtendpoint_9.TextChanged, _txtendpoint_8.TextChanged, _txtendpoint_7.TextChanged, _
        _txtendpoint_6.TextChanged, _txtendpoint_5.TextChanged, _txtendpoint_4.TextChanged, _txtendpoint_3.TextChanged, _
        _txtendpoint_2.TextChanged, _txtendpoint_1.TextChanged, _txtendpoint_0.TextChanged
        Dim NamePrefix As String = "_txtendpoint_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))

        On Error GoTo ErrHandler
        picDraw.Visible = False

        If Len(txtendpoint(Index).Text) > 0 Then
            If txtendpoint(Index).Text = "-" Then
                MsgBox("End Point must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtendpoint(Index).Text = ""
                txtendpoint(Index).Focus()
            Else
                If Not IsNumeric(txtendpoint(Index).Text) Then
                    MsgBox("End Point must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtendpoint(Index).Text = ""
                    txtendpoint(Index).Focus()
                Else
                    Dim ii As Short
                    ' The total slab length is rebuilt on every numeric edit as the sum of
                    ' SpanLength(1) to SpanLength(NoofSpans). For example, spans of 4 and 5 give
                    ' 9, and the Validating handler later reads this value.
                    TotalLength = 0
                    For ii = 1 To NoofSpans
                        TotalLength = TotalLength + SpanLength(ii)
                    Next ii
                    ' A small tolerance lets an end point equal to the total pass. With a total of
                    ' 9, "9" is accepted and "9.5" is refused.
                    If CDbl(txtendpoint(Index).Text) > TotalLength + 0.00001 Then
                        MsgBox("Load location outside the slab system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtendpoint(Index).Text = ""
                        txtendpoint(Index).Focus()
                    Else
                        ' The text is converted on assignment. A conversion failure goes to
                        ' ErrHandler.
                        EndPoint(Index + 1) = txtendpoint(Index).Text
                        ' Negative numbers pass the numeric test above, so they are refused here
                        ' and the stored point is reset to 0.
                        If EndPoint(Index + 1) < 0 Then
                            MsgBox("Load location must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            txtendpoint(Index).Text = ""
                            txtendpoint(Index).Focus()
                            EndPoint(Index + 1) = 0
                        Else
                            If EndPoint(Index + 1) >= -0.000001 Then
                                EndPoint(Index + 1) = txtendpoint(Index).Text
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' Emptying the box stores an end point of 0.
            EndPoint(Index + 1) = 0
        End If

        Exit Sub

ErrHandler:
        'User hit the Cancel button
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        'Unanticipated error
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
    Private Sub txtendpoint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtendpoint_9.Click, _txtendpoint_8.Click, _txtendpoint_7.Click, _
        _txtendpoint_6.Click, _txtendpoint_5.Click, _txtendpoint_4.Click, _txtendpoint_3.Click, _
        _txtendpoint_2.Click, _txtendpoint_1.Click, _txtendpoint_0.Click
        Dim NamePrefix As String = "_txtendpoint_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        picDraw.Visible = False
    End Sub
    Private Sub txtendpoint_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtendpoint_9.Enter, _txtendpoint_8.Enter, _txtendpoint_7.Enter, _
        _txtendpoint_6.Enter, _txtendpoint_5.Enter, _txtendpoint_4.Enter, _txtendpoint_3.Enter, _
        _txtendpoint_2.Enter, _txtendpoint_1.Enter, _txtendpoint_0.Enter
        Dim NamePrefix As String = "_txtendpoint_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        ' PicStartEnd is shown only while an end-point box has focus. The Leave handler hides it
        ' again.
        PicStartEnd.Visible = True
    End Sub
    Private Sub txtendpoint_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtendpoint_9.KeyPress, _txtendpoint_8.KeyPress, _txtendpoint_7.KeyPress, _
        _txtendpoint_6.KeyPress, _txtendpoint_5.KeyPress, _txtendpoint_4.KeyPress, _txtendpoint_3.KeyPress, _
        _txtendpoint_2.KeyPress, _txtendpoint_1.KeyPress, _txtendpoint_0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtendpoint_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        If KeyAscii = 13 Then 'press key ENTER then send Tab
            ' Enter is sent on as a Tab, the same as in the positions boxes, which moves focus and
            ' triggers validation.
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtendpoint_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtendpoint_9.Leave, _txtendpoint_8.Leave, _txtendpoint_7.Leave, _
        _txtendpoint_6.Leave, _txtendpoint_5.Leave, _txtendpoint_4.Leave, _txtendpoint_3.Leave, _
        _txtendpoint_2.Leave, _txtendpoint_1.Leave, _txtendpoint_0.Leave
        Dim NamePrefix As String = "_txtendpoint_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        PicStartEnd.Visible = False
    End Sub
    Private Sub txtendpoint_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtendpoint_9.Validating, _txtendpoint_8.Validating, _txtendpoint_7.Validating, _
        _txtendpoint_6.Validating, _txtendpoint_5.Validating, _txtendpoint_4.Validating, _txtendpoint_3.Validating, _
        _txtendpoint_2.Validating, _txtendpoint_1.Validating, _txtendpoint_0.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NamePrefix As String = "_txtendpoint_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        On Error GoTo ErrHandler

        ' The checks run only when both this row's end point and its load width are filled in and
        ' the width box is on show. Otherwise the box is accepted as it stands.
        If Len(txtendpoint(Index).Text) > 0 And Len(txtloadwidth(Index).Text) > 0 And txtloadwidth(Index).Visible = True Then
            ' The load spans half its width either side of the end point and must stay within 0 to
            ' TotalLength. For example, an end point of 1 with a width of 3 gives 1 - 1.5 = -0.5,
            ' so it is refused.
            If (Val(txtendpoint(Index).Text) - Val(txtloadwidth(Index).Text) / 2 < 0 Or Val(txtendpoint(Index).Text) + Val(txtloadwidth(Index).Text) / 2 > TotalLength + 0.001) Then
                MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                Cancel = True
                txtendpoint(Index).Text = ""
                txtendpoint(Index).Focus()
            Else
                ' The load must also clear the slab edges by the depth of the first span at the
                ' start and of the last span at the end. For wheel rows, the load length is
                ' checked the same way. And binds tighter than Or, so each wheel term applies only
                ' when Wheel is set. For example, an end point of 2 with a width of 1 and a depth
                ' of 0.2 gives 2 - 0.5 - 0.2 = 1.3, which passes.
                If (Val(txtendpoint(Index).Text) - Val(txtloadwidth(Index).Text) / 2 - SlabDepth(1)) < 0 Or (Val(txtendpoint(Index).Text) + Val(txtloadwidth(Index).Text) / 2 + SlabDepth(NoofSpans)) > TotalLength + 0.001 Or Wheel(Index + 1) And Val(txtendpoint(Index).Text) - Val(txtloadlength(Index).Text) / 2 - SlabDepth(1) < 0 Or Wheel(Index + 1) And Val(txtendpoint(Index).Text) + Val(txtloadlength(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
                    MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    Cancel = True
                    txtendpoint(Index).Text = ""
                    txtendpoint(Index).Focus()
                End If
            End If
            'if load has a start point make sure it is after strat point
            If Len(txtstartpoint(Index).Text) > 0 And Len(txtendpoint(Index).Text) > 0 Then
                ' The end must be strictly after the start, so equal values are refused. This test
                ' is skipped once the edge checks have cleared the box.
                If Val(txtendpoint(Index).Text) <= Val(txtstartpoint(Index).Text) Then
                    ' For example, a start of 5 with an end of 5 or 4 is refused, and clearing the
                    ' box makes TextChanged store 0.
                    MsgBox("End point is lower than start point", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    Cancel = True
                    txtendpoint(Index).Text = ""
                    txtendpoint(Index).Focus()
                End If
            End If
        End If

        GoTo EventExitSub
ErrHandler:
        'User hit the Cancel button
        If ErrorToString(Err.Number) = "Cancel was selected." Then GoTo EventExitSub
        'Unanticipated error
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
' Both the normal path and the error path end here, so the local Cancel flag is always handed back
' to the event.
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
End Class
