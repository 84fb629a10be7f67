' Checks and stores the per-span kcs, long-term factor and short-term factor values typed into
' three groups of ten numbered text boxes, each handler finding its span by parsing the number at
' the end of the sender's name. Enter saves the box's current text in the shared OldValue;
' TextChanged checks each keystroke, writes the parsed number into the SpanInputCheck arrays and,
' for span 1, can copy the value to spans 2 to NoofSpans. After the NoLongTermFacChange or
' NoShortTermFacChange flag is set, that copying stops and Validating asks the user first. Errors
' other than a cancel show the message and then save the project.
Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

    '## Public Controls array:

    Private Sub txtkcs_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtkcs_10.Validating, _txtkcs_9.Validating, _txtkcs_8.Validating, _txtkcs_7.Validating, _txtkcs_6.Validating, _txtkcs_5.Validating, _txtkcs_4.Validating, _txtkcs_3.Validating, _txtkcs_2.Validating, _txtkcs_1.Validating
        ' The incoming Cancel value is copied here and written back at EventExitSub; it is never
        ' set to True, so this check never holds focus in the box.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ControlPrefix As String = "_txtkcs_"
        ' The span number is the text after the prefix, so "_txtkcs_7" gives 7. This parse runs
        ' before On Error is set, so ErrHandler does not cover it.
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        Dim i As Short
        On Error GoTo ErrHandler
        ' The bulk-copy prompt appears only for span 1, once NokcsChange is 1 and there is more
        ' than one span. It also needs the text to differ from OldValue.
        If NokcsChange = 1 And index = 1 And SpanInputCheck.NoofSpans > 1 Then
            If OldValue <> txtkcs(index).Text Then
                Dim response As Short
                response = MsgBox("Do you want all kcs values to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                ForceMouseUp()
                If response = MsgBoxResult.Yes Then
                    ' The loop starts at 2 because span 1 is the source; with NoofSpans of 1 it
                    ' does not run.
                    For i = 2 To SpanInputCheck.NoofSpans
                        txtkcs(i).Text = txtkcs(1).Text
                    Next i
                End If
            End If
        End If
        ' The changed flag depends only on the OldValue comparison, not on the answer to the
        ' prompt, so declining still marks kcs as changed.
        If OldValue <> txtkcs(index).Text Then SpanInputCheck.kcsChanged = 1
        SpanInputCheck.ShowCompositeinput = 1

        ' kcs is recalculated on every validation, even when nothing changed.
        Call CompositeCalculations.CALCkcs()
        GoTo EventExitSub
ErrHandler:
        ' A cancel is detected by matching the error's message text, and it ends the handler with
        ' no message.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            'DO NOTHING
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' Any other runtime error is shown and then the project is saved.
            Call FileManagement.SaveProject()
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so part-typed entries such as "0", "." and "0." must be accepted
    ''' until the box holds 0.4 or 0.6. Every rejection clears the box, which raises this event
    ''' again with empty text.
    ''' </summary>
    Private Sub txtLongTermFac_TextChanged(sender As Object, e As EventArgs) Handles _txtLongTermFac_10.TextChanged, _txtLongTermFac_9.TextChanged, _txtLongTermFac_8.TextChanged, _txtLongTermFac_7.TextChanged, _txtLongTermFac_6.TextChanged, _txtLongTermFac_5.TextChanged, _txtLongTermFac_4.TextChanged, _txtLongTermFac_3.TextChanged, _txtLongTermFac_2.TextChanged, _txtLongTermFac_1.TextChanged
        Dim ControlPrefix As String = "_txtLongTermFac_"
        Dim index As Short = CInt(sender.name.substring(ControlPrefix.Length, sender.name.length - ControlPrefix.Length))
        Dim i As Short
        On Error GoTo ErrHandler
        If Len(txtLongTermFac(index).Text) > 0 Then
            ' A lone minus sign is rejected at once, so negative numbers can't be started.
            If txtLongTermFac(index).Text = "-" Then
                SpanInputCheck.msg = MsgBox("Value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtLongTermFac(index).Text = ""
                ' Setting Text to "" re-enters this handler through the empty branch. That branch
                ' stores 0 for this span and, for span 1, clears the other spans again.
                txtLongTermFac(index).Focus()
                ' While NoLongTermFacChange is 0, clearing span 1 also clears spans 2 to NoofSpans
                ' so they stay in step with it.
                If index = 1 And NoLongTermFacChange = 0 Then
                    For i = 2 To SpanInputCheck.NoofSpans
                        txtLongTermFac(i).Text = ""
                    Next i
                End If
            ElseIf Not IsNumeric(txtLongTermFac(index).Text) And txtLongTermFac(index).Text <> "." Then
                SpanInputCheck.msg = MsgBox("Value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtLongTermFac(index).Text = ""
                txtLongTermFac(index).Focus()
                If index = 1 And NoLongTermFacChange = 0 Then
                    For i = 2 To SpanInputCheck.NoofSpans
                        txtLongTermFac(i).Text = ""
                    Next i
                End If
            Else
                ' The text is stored by implicit conversion; "." is skipped because it would not
                ' convert, so the span keeps its last stored value.
                If txtLongTermFac(index).Text <> "." Then SpanInputCheck.LongTermFac(index) = txtLongTermFac(index).Text
                If SpanInputCheck.LongTermFac(index) = 0.4F Or SpanInputCheck.LongTermFac(index) = 0.6F Then
                    ' Rewriting ".4" as "0.4" raises TextChanged again; the new text stores the
                    ' same value and leads to no further rewrite.
                    If txtLongTermFac(index).Text = ".4" Then txtLongTermFac(index).Text = "0.4"
                    If txtLongTermFac(index).Text = ".6" Then txtLongTermFac(index).Text = "0.6"
                    ' Auto-copy happens once, from span 1 only, and not when ExistingProjectComp
                    ' is nonzero. Setting the flag at the end turns it off for later edits. Each
                    ' copied Text assignment raises that span's own TextChanged, which checks and
                    ' stores the value for that index.
                    If index = 1 And NoLongTermFacChange = 0 And ExistingProjectComp = 0 Then
                        For i = 2 To SpanInputCheck.NoofSpans
                            SpanInputCheck.LongTermFac(i) = txtLongTermFac(1).Text
                            txtLongTermFac(i).Text = txtLongTermFac(1).Text
                        Next i
                        NoLongTermFacChange = 1
                    End If
                ElseIf Len(txtLongTermFac(index).Text) = 1 Then
                    If txtLongTermFac(index).Text = "0" Or txtLongTermFac(index).Text = "." Then
                    Else
                        SpanInputCheck.msg = MsgBox("Value must be 0.4 or 0.6", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtLongTermFac(index).Text = ""
                        txtLongTermFac(index).Focus()
                        If index = 1 And NoLongTermFacChange = 0 Then
                            For i = 2 To SpanInputCheck.NoofSpans
                                txtLongTermFac(i).Text = ""
                            Next i
                        End If
                    End If
                ElseIf Len(txtLongTermFac(index).Text) = 2 Then
                    If txtLongTermFac(index).Text = ".4" Or txtLongTermFac(index).Text = "0." Or txtLongTermFac(index).Text = ".6" Then
                    Else
                        SpanInputCheck.msg = MsgBox("Value must be 0.4 or 0.6", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtLongTermFac(index).Text = ""
                        txtLongTermFac(index).Focus()
                        If index = 1 And NoLongTermFacChange = 0 Then
                            For i = 2 To SpanInputCheck.NoofSpans
                                txtLongTermFac(i).Text = ""
                            Next i
                        End If
                    End If
                ElseIf SpanInputCheck.LongTermFac(index).ToString = "0.4" Or SpanInputCheck.LongTermFac(index).ToString = "0.6" Then
                Else
                    SpanInputCheck.msg = MsgBox("Value must be 0.4 or 0.6", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtLongTermFac(index).Text = ""
                    txtLongTermFac(index).Focus()
                    If index = 1 And NoLongTermFacChange = 0 Then
                        For i = 2 To SpanInputCheck.NoofSpans
                            txtLongTermFac(i).Text = ""
                        Next i
                    End If
                End If
            End If
        Else
            ' An empty box resets this span's factor to 0.
            SpanInputCheck.LongTermFac(index) = 0.0#
            If index = 1 And NoLongTermFacChange = 0 Then
                For i = 2 To SpanInputCheck.NoofSpans
                    txtLongTermFac(i).Text = ""
                Next i
            End If
        End If
        ' Exit Sub keeps the normal path from falling into ErrHandler.
        Exit Sub
ErrHandler:
        ' A cancel is detected by message text and leaves the handler silently; other errors are
        ' reported and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call FileManagement.SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' OldValue is one field shared by all the boxes, and it is only overwritten when the box has
    ''' text. Entering an empty box leaves the previous box's value in place for the Validating
    ''' comparison.
    ''' </summary>
    Private Sub txtLongTermFac_Enter(sender As Object, e As EventArgs) Handles _txtLongTermFac_10.Enter, _txtLongTermFac_9.Enter, _txtLongTermFac_8.Enter, _txtLongTermFac_7.Enter, _txtLongTermFac_6.Enter, _txtLongTermFac_5.Enter, _txtLongTermFac_4.Enter, _txtLongTermFac_3.Enter, _txtLongTermFac_2.Enter, _txtLongTermFac_1.Enter
        Dim ControlPrefix As String = "_txtLongTermFac_"
        Dim index As Short = CInt(sender.name.substring(ControlPrefix.Length, sender.name.length - ControlPrefix.Length))
        If Len(txtLongTermFac(index).Text) > 0 Then
            OldValue = txtLongTermFac(index).Text
        End If
    End Sub

    ''' <summary>
    ''' Return is turned into a Tab keystroke so that Enter moves focus to the next control, like
    ''' Tab.
    ''' </summary>
    Private Sub txtLongTermFac_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _txtLongTermFac_10.KeyPress, _txtLongTermFac_9.KeyPress, _txtLongTermFac_8.KeyPress, _txtLongTermFac_7.KeyPress, _txtLongTermFac_6.KeyPress, _txtLongTermFac_5.KeyPress, _txtLongTermFac_4.KeyPress, _txtLongTermFac_3.KeyPress, _txtLongTermFac_2.KeyPress, _txtLongTermFac_1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim ControlPrefix As String = "_txtLongTermFac_"
        Dim index As Short = CInt(sender.name.substring(ControlPrefix.Length, sender.name.length - ControlPrefix.Length))
        If KeyAscii = 13 Then 'Return key
            System.Windows.Forms.SendKeys.Send(("{tab}"))
            KeyAscii = 0
        End If
        ' The key is set to Chr(0) and marked handled, so the Return character never reaches the
        ' text box.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Once span 1 has text, leaving it stops TextChanged from auto-copying. Later changes to span
    ''' 1 then go through the Validating prompt.
    ''' </summary>
    Private Sub txtLongTermFac_Leave(sender As Object, e As EventArgs) Handles _txtLongTermFac_10.Leave, _txtLongTermFac_9.Leave, _txtLongTermFac_8.Leave, _txtLongTermFac_7.Leave, _txtLongTermFac_6.Leave, _txtLongTermFac_5.Leave, _txtLongTermFac_4.Leave, _txtLongTermFac_3.Leave, _txtLongTermFac_2.Leave, _txtLongTermFac_1.Leave
        Dim ControlPrefix As String = "_txtLongTermFac_"
        Dim index As Short = CInt(sender.name.substring(ControlPrefix.Length, sender.name.length - ControlPrefix.Length))
        If index = 1 And Len(txtLongTermFac(index).Text) > 0 Then
            NoLongTermFacChange = 1
        End If
    End Sub

    ''' <summary>
    ''' Windows Forms raises Leave before Validating, so when span 1 has text the flag is normally
    ''' already 1 here.
    ''' </summary>
    Private Sub txtLongTermFac_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtLongTermFac_10.Validating, _txtLongTermFac_9.Validating, _txtLongTermFac_8.Validating, _txtLongTermFac_7.Validating, _txtLongTermFac_6.Validating, _txtLongTermFac_5.Validating, _txtLongTermFac_4.Validating, _txtLongTermFac_3.Validating, _txtLongTermFac_2.Validating, _txtLongTermFac_1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ControlPrefix As String = "_txtLongTermFac_"
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        Dim i As Short
        On Error GoTo ErrHandler
        ' The prompt needs span 1, more than one span, the flag set, and text that differs from
        ' the value saved on Enter.
        If NoLongTermFacChange = 1 And index = 1 And SpanInputCheck.NoofSpans > 1 Then
            If OldValue <> txtLongTermFac(index).Text Then
                Dim response As Short
                response = MsgBox("Do you want all long term factors to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                ForceMouseUp()
                If response = MsgBoxResult.Yes Then
                    ' Only the Text of spans 2 to NoofSpans is set here. Their TextChanged
                    ' handlers then check the value and store it in LongTermFac.
                    For i = 2 To SpanInputCheck.NoofSpans
                        txtLongTermFac(i).Text = txtLongTermFac(1).Text
                    Next i
                End If
            End If
        Else
            ' This sets the flag when span 1 has text but the prompt conditions were not met. It
            ' matches what Leave does.
            If index = 1 And Len(txtLongTermFac(index).Text) > 0 Then
                NoLongTermFacChange = 1
            End If
        End If
        GoTo EventExitSub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            'DO NOTHING
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call FileManagement.SaveProject()
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Checks and storage only run when DesignStandard is "AS". With any other standard, non-empty
    ''' text is neither checked nor written to ShortTermFac; only clearing the box stores 0.
    ''' </summary>
    Private Sub txtShortTermFac_TextChanged(sender As Object, e As EventArgs) Handles _txtShortTermFac_10.TextChanged, _txtShortTermFac_9.TextChanged, _txtShortTermFac_8.TextChanged, _txtShortTermFac_7.TextChanged, _txtShortTermFac_6.TextChanged, _txtShortTermFac_5.TextChanged, _txtShortTermFac_4.TextChanged, _txtShortTermFac_3.TextChanged, _txtShortTermFac_2.TextChanged, _txtShortTermFac_1.TextChanged
        Dim ControlPrefix As String = "_txtShortTermFac_"
        Dim index As Short = CInt(sender.name.substring(ControlPrefix.Length, sender.name.length - ControlPrefix.Length))
        Dim i As Short
        On Error GoTo ErrHandler
        If Len(txtShortTermFac(index).Text) > 0 Then
            If SpanInputCheck.DesignStandard = "AS" Then
                If txtShortTermFac(index).Text = "-" Then
                    SpanInputCheck.msg = MsgBox("Value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtShortTermFac(index).Text = ""
                    txtShortTermFac(index).Focus()
                    If index = 1 And NoShortTermFacChange = 0 Then
                        For i = 2 To SpanInputCheck.NoofSpans
                            txtShortTermFac(i).Text = ""
                        Next i
                    End If
                ElseIf Not IsNumeric(txtShortTermFac(index).Text) And txtShortTermFac(index).Text <> "." Then
                    SpanInputCheck.msg = MsgBox("Value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtShortTermFac(index).Text = ""
                    txtShortTermFac(index).Focus()
                    If index = 1 And NoShortTermFacChange = 0 Then
                        For i = 2 To SpanInputCheck.NoofSpans
                            txtShortTermFac(i).Text = ""
                        Next i
                    End If
                Else
                    If txtShortTermFac(index).Text <> "." Then SpanInputCheck.ShortTermFac(index) = txtShortTermFac(index).Text
                    ' Accepted final values are 0.7 and 1.0. Text such as "1" or "1." converts to
                    ' 1 and matches here, so it is accepted and, for span 1, copied at once.
                    If SpanInputCheck.ShortTermFac(index) = 0.7F Or SpanInputCheck.ShortTermFac(index) = 1.0 Then
                        ' Only ".7" needs rewriting, as "0.7"; the rewrite raises TextChanged
                        ' again and stores the same value.
                        If txtShortTermFac(index).Text = ".7" Then txtShortTermFac(index).Text = "0.7"
                        ' Auto-copy from span 1 happens once, only for a new project, and then
                        ' turns itself off through NoShortTermFacChange.
                        If index = 1 And NoShortTermFacChange = 0 And ExistingProjectComp = 0 Then
                            For i = 2 To SpanInputCheck.NoofSpans
                                SpanInputCheck.ShortTermFac(i) = txtShortTermFac(1).Text
                                txtShortTermFac(i).Text = txtShortTermFac(1).Text
                            Next i
                            NoShortTermFacChange = 1
                        End If
                    ElseIf Len(txtShortTermFac(index).Text) = 1 Then
                        If txtShortTermFac(index).Text = "1" Or txtShortTermFac(index).Text = "0" Or txtShortTermFac(index).Text = "." Then
                        Else
                            SpanInputCheck.msg = MsgBox("Value must be 0.7 or 1.0", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            txtShortTermFac(index).Text = ""
                            txtShortTermFac(index).Focus()
                            If index = 1 And NoShortTermFacChange = 0 Then
                                For i = 2 To SpanInputCheck.NoofSpans
                                    txtShortTermFac(i).Text = ""
                                Next i
                            End If
                        End If
                    ElseIf Len(txtShortTermFac(index).Text) = 2 Then
                        ' Two-character partial entries allowed are "1.", "0." and ".7".
                        If txtShortTermFac(index).Text = "1." Or txtShortTermFac(index).Text = "0." Or txtShortTermFac(index).Text = ".7" Then
                        Else
                            SpanInputCheck.msg = MsgBox("Value must be 0.7 or 1.0", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            txtShortTermFac(index).Text = ""
                            txtShortTermFac(index).Focus()
                            If index = 1 And NoShortTermFacChange = 0 Then
                                For i = 2 To SpanInputCheck.NoofSpans
                                    txtShortTermFac(i).Text = ""
                                Next i
                            End If
                        End If
                    ElseIf SpanInputCheck.ShortTermFac(index).ToString = "1.0" Or SpanInputCheck.ShortTermFac(index).ToString = "1" Or SpanInputCheck.ShortTermFac(index).ToString = "0.7" Then
                    Else
                        SpanInputCheck.msg = MsgBox("Value must be 0.7 or 1.0", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtShortTermFac(index).Text = ""
                        txtShortTermFac(index).Focus()
                        If index = 1 And NoShortTermFacChange = 0 Then
                            For i = 2 To SpanInputCheck.NoofSpans
                                txtShortTermFac(i).Text = ""
                            Next i
                        End If
                    End If
                End If
            End If
        Else
            ' An empty box stores 0 for this span and, for span 1 before the flag is set, clears
            ' the other spans too.
            SpanInputCheck.ShortTermFac(index) = 0.0#
            If index = 1 And NoShortTermFacChange = 0 Then
                For i = 2 To SpanInputCheck.NoofSpans
                    txtShortTermFac(i).Text = ""
                Next i
            End If
        End If
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call FileManagement.SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' This writes the same shared OldValue field as the long-term and kcs boxes, and only when the
    ''' box has text.
    ''' </summary>
    Private Sub txtShortTermFac_Enter(sender As Object, e As EventArgs) Handles _txtShortTermFac_10.Enter, _txtShortTermFac_9.Enter, _txtShortTermFac_8.Enter, _txtShortTermFac_7.Enter, _txtShortTermFac_6.Enter, _txtShortTermFac_5.Enter, _txtShortTermFac_4.Enter, _txtShortTermFac_3.Enter, _txtShortTermFac_2.Enter, _txtShortTermFac_1.Enter
        Dim ControlPrefix As String = "_txtShortTermFac_"
        Dim index As Short = CInt(sender.name.substring(ControlPrefix.Length, sender.name.length - ControlPrefix.Length))
        If Len(txtShortTermFac(index).Text) > 0 Then
            OldValue = txtShortTermFac(index).Text
        End If
    End Sub

    ''' <summary>
    ''' Return is turned into Tab, like the long-term factor boxes, and the Return character is
    ''' suppressed.
    ''' </summary>
    Private Sub txtShortTermFac_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _txtShortTermFac_10.KeyPress, _txtShortTermFac_9.KeyPress, _txtShortTermFac_8.KeyPress, _txtShortTermFac_7.KeyPress, _txtShortTermFac_6.KeyPress, _txtShortTermFac_5.KeyPress, _txtShortTermFac_4.KeyPress, _txtShortTermFac_3.KeyPress, _txtShortTermFac_2.KeyPress, _txtShortTermFac_1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim ControlPrefix As String = "_txtShortTermFac_"
        Dim index As Short = CInt(sender.name.substring(ControlPrefix.Length, sender.name.length - ControlPrefix.Length))
        If KeyAscii = 13 Then 'Return key
            System.Windows.Forms.SendKeys.Send(("{tab}"))
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

End Class
