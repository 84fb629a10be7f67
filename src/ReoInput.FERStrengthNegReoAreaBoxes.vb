' Validates the per-span fire reo strength boxes and the negative reinforcement area boxes as the
' user types, and mirrors accepted text into the FERStrength and NegReoArea arrays by span index.
' The strength box for span 1 and the area box for span 2 act as leaders. Until their
' NoFERStrengthChange or NoNegReoAreaChange flag becomes 1, a valid entry is copied to every later
' span up to NoofSpans, and clearing or rejecting the leader clears those spans. Enter,
' TextChanged, Leave and Validating share OldValue, so Validating can ask whether an edited leader
' value should be pushed to the other spans. Every handler with an error trap reports any error
' except a cancel, then calls SaveProject.
Imports VB = Microsoft.VisualBasic
Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every keystroke, so it must accept partial input such as "." or "4" without
    ''' rejecting it too early. Each rejection clears the box and puts focus back in it.
    ''' </summary>
    Private Sub txtFERStrength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtFERStrength_10.TextChanged, _txtFERStrength_9.TextChanged, _txtFERStrength_8.TextChanged, _txtFERStrength_7.TextChanged, _
        _txtFERStrength_6.TextChanged, _txtFERStrength_5.TextChanged, _txtFERStrength_4.TextChanged, _txtFERStrength_3.TextChanged, _
        _txtFERStrength_2.TextChanged, _txtFERStrength_1.TextChanged
        Dim Prefix As String = "_txtFERStrength_"
        ' Takes the span number from the control name after the prefix. For example,
        ' "_txtFERStrength_10" has 16 prefix characters, which leaves "10", so the index is 10.
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        Dim i As Short
        On Error GoTo ErrHandler
        ' An empty box takes the final Else branch, which zeroes the stored strength.
        If Len(txtFERStrength(Index).Text) > 0 Then
            ' A lone minus sign is the only way a negative number can start, so it is caught
            ' before IsNumeric, which rejects "-" on its own.
            If txtFERStrength(Index).Text = "-" Then
                msg = MsgBox("strength must be positive", , "Obsatra JalroLia® Slab Designer™")
                txtFERStrength(Index).Text = ""
                txtFERStrength(Index).Focus()
                ' The later spans are cleared only while the span 1 value is still being copied;
                ' after that, each span keeps its own value.
                If Index = 1 And NoFERStrengthChange = 0 Then
                    For i = 2 To NoofSpans
                        txtFERStrength(i).Text = ""
                    Next i
                End If
            Else
                ' A lone "." is let through as the start of a decimal, even though IsNumeric
                ' rejects it.
                If Not IsNumeric(txtFERStrength(Index).Text) And txtFERStrength(Index).Text <> "." Then
                    msg = MsgBox("strength must be a number", , "Obsatra JalroLia® Slab Designer™")
                    txtFERStrength(Index).Text = ""
                    txtFERStrength(Index).Focus()
                    If Index = 1 And NoFERStrengthChange = 0 Then
                        For i = 2 To NoofSpans
                            txtFERStrength(i).Text = ""
                        Next i
                    End If
                Else
                    ' The array is updated on each numeric keystroke, so it follows the text even
                    ' before the range check is reached.
                    If txtFERStrength(Index).Text <> "." Then FERStrength(Index) = txtFERStrength(Index).Text
                    ' The range is only checked from three characters on, because 300 is the
                    ' smallest valid value. Typing "4" then "45" raises no message; "450" is then
                    ' tested against 300 to 550, and "299" is rejected.
                    If Len(txtFERStrength(Index).Text) >= 3 Then
                        ' The "." test stops the range check from running on a bare decimal point.
                        If txtFERStrength(Index).Text <> "." And FERStrength(Index) >= 300 And FERStrength(Index) <= 550 Then
                            ' While span 1 still copies, every in-range keystroke overwrites
                            ' OldValue; after that Validating compares against the value on entry.
                            If NoFERStrengthChange = 0 Then OldValue = txtFERStrength(Index).Text

                            ' Copying runs only for span 1, only before any change has been
                            ' committed, and only when ExistingProjectReo is 0, so loaded projects
                            ' keep their per-span strengths.
                            If Index = 1 And NoFERStrengthChange = 0 And ExistingProjectReo = 0 Then
                                For i = 2 To NoofSpans
                                    FERStrength(i) = CShort(txtFERStrength(1).Text)
                                    txtFERStrength(i).Text = txtFERStrength(1).Text
                                Next i
                                ' Setting the flag here stops the next keystroke from copying
                                ' again and freezes OldValue at the copied value.
                                NoFERStrengthChange = 1
                            End If
                        Else
                            ' A bare "." of three or more characters cannot reach here, but the
                            ' guard avoids a message for it anyway.
                            If txtFERStrength(Index).Text <> "." Then
                                msg = MsgBox("strength must be between 300 and 550", , "Obsatra JalroLia® Slab Designer™")
                                txtFERStrength(Index).Text = ""
                                txtFERStrength(Index).Focus()
                                If Index = 1 And NoFERStrengthChange = 0 Then
                                    For i = 2 To NoofSpans
                                        txtFERStrength(i).Text = ""
                                    Next i
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' Clearing the box zeroes the stored strength, so an empty field never keeps a stale
            ' value.
            FERStrength(Index) = 0
            If Index = 1 And NoFERStrengthChange = 0 Then
                For i = 2 To NoofSpans
                    txtFERStrength(i).Text = ""
                Next i
            End If
        End If
        Exit Sub

' A cancel error is ignored silently. Any other error is shown, followed by advice and an
' automatic SaveProject.
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' Records the value on entry so Validating can tell whether a committed leader value was
    ''' edited.
    ''' </summary>
    Private Sub txtFERStrength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtFERStrength_10.Enter, _txtFERStrength_9.Enter, _txtFERStrength_8.Enter, _txtFERStrength_7.Enter, _
        _txtFERStrength_6.Enter, _txtFERStrength_5.Enter, _txtFERStrength_4.Enter, _txtFERStrength_3.Enter, _
        _txtFERStrength_2.Enter, _txtFERStrength_1.Enter
        Dim Prefix As String = "_txtFERStrength_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        ' An empty box leaves OldValue as it was.
        If Len(txtFERStrength(Index).Text) > 0 Then OldValue = txtFERStrength(Index).Text
    End Sub

    ''' <summary>
    ''' Enter (ASCII 13) is turned into a Tab so focus moves to the next box. The key is then zeroed
    ''' and marked handled so that no carriage return reaches the box.
    ''' </summary>
    Private Sub txtFERStrength_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
        _txtFERStrength_10.KeyPress, _txtFERStrength_9.KeyPress, _txtFERStrength_8.KeyPress, _txtFERStrength_7.KeyPress, _
        _txtFERStrength_6.KeyPress, _txtFERStrength_5.KeyPress, _txtFERStrength_4.KeyPress, _txtFERStrength_3.KeyPress, _
        _txtFERStrength_2.KeyPress, _txtFERStrength_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Prefix As String = "_txtFERStrength_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        ' Writing the character back is a no-op for ordinary keys; only the zeroed Enter key is
        ' suppressed.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' In Windows Forms, Leave fires before Validating, so the flag set here is already 1 when
    ''' Validating checks it on the same exit from span 1.
    ''' </summary>
    Private Sub txtFERStrength_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtFERStrength_10.Leave, _txtFERStrength_9.Leave, _txtFERStrength_8.Leave, _txtFERStrength_7.Leave, _
        _txtFERStrength_6.Leave, _txtFERStrength_5.Leave, _txtFERStrength_4.Leave, _txtFERStrength_3.Leave, _
        _txtFERStrength_2.Leave, _txtFERStrength_1.Leave
        Dim Prefix As String = "_txtFERStrength_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        Dim i As Short
        On Error GoTo ErrHandler

        ' A leading decimal point gets a zero in front, so ".5" becomes "0.5".
        If VB.Left(txtFERStrength(Index).Text, 1) = "." Then
            txtFERStrength(Index).Text = "0" & txtFERStrength(Index).Text
        End If

        ' Any text shorter than three characters fails here, including an empty box, so leaving a
        ' strength box blank also shows the range message.
        If Len(txtFERStrength(Index).Text) < 3 Then
            msg = MsgBox("strength must be between 300 and 550", , "Obsatra JalroLia® Slab Designer™")
            txtFERStrength(Index).Text = ""
            txtFERStrength(Index).Focus()
            If Index = 1 And NoFERStrengthChange = 0 Then
                For i = 2 To NoofSpans
                    txtFERStrength(i).Text = ""
                Next i
            End If
        Else
            ' The first time span 1 is left with text in it, copying is committed. From then on
            ' the other spans are only updated after the confirmation prompt in Validating.
            If Index = 1 And Len(txtFERStrength(Index).Text) > 0 Then
                NoFERStrengthChange = 1
            End If
        End If
        Exit Sub

ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' Makes the final range check when the box loses focus and decides whether to offer to copy a
    ''' changed span 1 strength to the others.
    ''' </summary>
    Private Sub txtFERStrength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _
        _txtFERStrength_10.Validating, _txtFERStrength_9.Validating, _txtFERStrength_8.Validating, _txtFERStrength_7.Validating, _
        _txtFERStrength_6.Validating, _txtFERStrength_5.Validating, _txtFERStrength_4.Validating, _txtFERStrength_3.Validating, _
        _txtFERStrength_2.Validating, _txtFERStrength_1.Validating
        ' Cancel is held locally and written back at the shared exit, so both the normal path and
        ' the error path set eventArgs.Cancel.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Prefix As String = "_txtFERStrength_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        Dim ans As Short
        Dim i As Short
        On Error GoTo ErrHandler
        ' An empty box passes validation without any check.
        If Len(txtFERStrength(Index).Text) > 0 Then
            FERStrength(Index) = txtFERStrength(Index).Text
            ' Unlike TextChanged, this check applies whatever the length, so a value such as "45"
            ' that got past the keystroke checks is caught here.
            If FERStrength(Index) > 550 Or FERStrength(Index) < 300 Then
                msg = MsgBox("Strength must be between 300 and 550", , "Obsatra JalroLia® Slab Designer™")
                txtFERStrength(Index).Text = ""
                ' Cancelling validation keeps focus in the box until an in-range value or an empty
                ' box is given.
                Cancel = True
                If Index = 1 And NoFERStrengthChange = 0 Then
                    For i = 2 To NoofSpans
                        txtFERStrength(i).Text = ""
                    Next i
                End If
            Else
                ' The prompt is only offered for span 1 once copying is committed, and only if
                ' there is at least a second span to update.
                If NoFERStrengthChange = 1 And Index = 1 And NoofSpans > 1 Then
                    ' On the first exit from span 1, OldValue already equals the text, so no
                    ' prompt appears. Later edits differ from the value recorded on entry, and
                    ' that triggers the prompt.
                    If OldValue <> txtFERStrength(Index).Text Then
                        ans = MsgBox("Do you want all fire reo strengths to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        ForceMouseUp()
                        If ans = vbYes Then
                            ' Setting each box's text fires its TextChanged, which stores the
                            ' value in FERStrength through the numeric path.
                            For i = 2 To NoofSpans
                                txtFERStrength(i).Text = txtFERStrength(1).Text
                            Next i
                        End If
                    End If
                Else
                    If Index = 1 And Len(txtFERStrength(Index).Text) > 0 Then
                        NoFERStrengthChange = 1
                    End If
                End If
            End If
        End If

        ' Jumps past the error handler so that the normal path also reaches the Cancel write-back.
        GoTo Path1
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
Path1:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Works like the strength handler, but span 2 is the leader, the allowed range is 0 to 5000,
    ''' and the range is checked on every keystroke with no minimum length.
    ''' </summary>
    Private Sub txtNegReoArea_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtNegReoArea_10.TextChanged, _txtNegReoArea_9.TextChanged, _txtNegReoArea_8.TextChanged, _txtNegReoArea_7.TextChanged, _
        _txtNegReoArea_6.TextChanged, _txtNegReoArea_5.TextChanged, _txtNegReoArea_4.TextChanged, _txtNegReoArea_3.TextChanged, _
        _txtNegReoArea_2.TextChanged
        Dim Prefix As String = "_txtNegReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        Dim i As Short
        On Error GoTo ErrHandler
        ' An empty box takes the final Else branch, which zeroes the stored area.
        If Len(txtNegReoArea(Index).Text) > 0 Then
            If txtNegReoArea(Index).Text = "-" Then
                msg = MsgBox("Area must be positive", , "Obsatra JalroLia® Slab Designer™")
                txtNegReoArea(Index).Text = ""
                txtNegReoArea(Index).Focus()
                If Index = 2 And NoNegReoAreaChange = 0 Then
                    For i = 3 To NoofSpans
                        txtNegReoArea(i).Text = ""
                    Next i
                End If
            Else
                If Not IsNumeric(txtNegReoArea(Index).Text) And txtNegReoArea(Index).Text <> "." Then
                    msg = MsgBox("Area must be a number", , "Obsatra JalroLia® Slab Designer™")
                    txtNegReoArea(Index).Text = ""
                    txtNegReoArea(Index).Focus()
                    If Index = 2 And NoNegReoAreaChange = 0 Then
                        For i = 3 To NoofSpans
                            txtNegReoArea(i).Text = ""
                        Next i
                    End If
                Else
                    If txtNegReoArea(Index).Text <> "." Then NegReoArea(Index) = txtNegReoArea(Index).Text
                    ' Any prefix of a valid non-negative number is itself within 0 to 5000, so
                    ' checking on every keystroke cannot reject a value part-way through typing.
                    If txtNegReoArea(Index).Text <> "." And NegReoArea(Index) >= 0 And NegReoArea(Index) <= 5000 Then
                        If NoNegReoAreaChange = 0 Then OldValue = txtNegReoArea(Index).Text

                        ' The copy flag is not set here, so each keystroke in box 2 copies again.
                        ' Typing "12" copies "1" and then "12" to spans 3 and up, until Leave
                        ' commits the value.
                        If Index = 2 And NoNegReoAreaChange = 0 And ExistingProjectReo = 0 Then
                            For i = 3 To NoofSpans
                                NegReoArea(i) = txtNegReoArea(2).Text
                                txtNegReoArea(i).Text = txtNegReoArea(2).Text
                            Next i
                        End If
                    Else
                        If txtNegReoArea(Index).Text <> "." Then
                            msg = MsgBox("Area must be between 0 and 5000", , "Obsatra JalroLia® Slab Designer™")
                            txtNegReoArea(Index).Text = ""
                            txtNegReoArea(Index).Focus()
                            If Index = 2 And NoNegReoAreaChange = 0 Then
                                For i = 3 To NoofSpans
                                    txtNegReoArea(i).Text = ""
                                Next i
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' Clearing box 2 before the value is committed also clears and zeroes every later
            ' span, keeping the arrays in step with the empty boxes.
            NegReoArea(Index) = 0
            If Index = 2 And NoNegReoAreaChange = 0 Then
                For i = 3 To NoofSpans
                    txtNegReoArea(i).Text = ""
                    NegReoArea(i) = 0
                Next i
            ElseIf txtNegReoArea(Index).Text = "" Then
                NegReoArea(Index) = 0
            End If
        End If
        Exit Sub
ErrHandler:

        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub


    ''' <summary>
    ''' Records the value on entry so Validating can detect an edit to the committed span 2 area.
    ''' </summary>
    Private Sub txtNegReoArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtNegReoArea_10.Enter, _txtNegReoArea_9.Enter, _txtNegReoArea_8.Enter, _txtNegReoArea_7.Enter, _
        _txtNegReoArea_6.Enter, _txtNegReoArea_5.Enter, _txtNegReoArea_4.Enter, _txtNegReoArea_3.Enter, _
        _txtNegReoArea_2.Enter
        Dim Prefix As String = "_txtNegReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        If Len(txtNegReoArea(Index).Text) > 0 Then OldValue = txtNegReoArea(Index).Text
    End Sub

    ''' <summary>
    ''' Enter (ASCII 13) is turned into a Tab and swallowed, just as in the strength boxes.
    ''' </summary>
    Private Sub txtNegReoArea_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
        _txtNegReoArea_10.KeyPress, _txtNegReoArea_9.KeyPress, _txtNegReoArea_8.KeyPress, _txtNegReoArea_7.KeyPress, _
        _txtNegReoArea_6.KeyPress, _txtNegReoArea_5.KeyPress, _txtNegReoArea_4.KeyPress, _txtNegReoArea_3.KeyPress, _
        _txtNegReoArea_2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Prefix As String = "_txtNegReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Puts a zero before a leading decimal point and commits span 2 copying. No range check is
    ''' made here.
    ''' </summary>
    Private Sub txtNegReoArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtNegReoArea_10.Leave, _txtNegReoArea_9.Leave, _txtNegReoArea_8.Leave, _txtNegReoArea_7.Leave, _
        _txtNegReoArea_6.Leave, _txtNegReoArea_5.Leave, _txtNegReoArea_4.Leave, _txtNegReoArea_3.Leave, _
        _txtNegReoArea_2.Leave
        Dim Prefix As String = "_txtNegReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        On Error GoTo ErrHandler
        If Len(txtNegReoArea(Index).Text) > 0 Then
            ' ".25" becomes "0.25"; an empty box is left alone.
            If VB.Left(txtNegReoArea(Index).Text, 1) = "." Then
                txtNegReoArea(Index).Text = "0" & txtNegReoArea(Index).Text
            End If
        End If

        ' Committing on leave stops the keystroke copying in TextChanged for span 2.
        If Index = 2 And Len(txtNegReoArea(Index).Text) > 0 Then
            NoNegReoAreaChange = 1
        End If
        Exit Sub

ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' Offers to push a changed span 2 area to the other spans. Range checking is left to
    ''' TextChanged.
    ''' </summary>
    Private Sub txtNegReoArea_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _
        _txtNegReoArea_10.Validating, _txtNegReoArea_9.Validating, _txtNegReoArea_8.Validating, _txtNegReoArea_7.Validating, _
        _txtNegReoArea_6.Validating, _txtNegReoArea_5.Validating, _txtNegReoArea_4.Validating, _txtNegReoArea_3.Validating, _
        _txtNegReoArea_2.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Prefix As String = "_txtNegReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        Dim i As Short, ans As Short
        On Error GoTo ErrHandler
        If Len(txtNegReoArea(Index).Text) > 0 Then
            ' Span 2 is the first area box, so the prompt is only useful when a span 3 exists,
            ' which requires NoofSpans to be above 2.
            If NoNegReoAreaChange = 1 And Index = 2 And NoofSpans > 2 Then
                If OldValue <> txtNegReoArea(Index).Text Then
                    ans = MsgBox("Do you want all areas of negative reinforcement to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    If ans = vbYes Then
                        ' Each assignment fires TextChanged on the target box, which updates
                        ' NegReoArea for that span.
                        For i = 2 To NoofSpans
                            txtNegReoArea(i).Text = txtNegReoArea(2).Text
                        Next i
                    End If
                End If
            End If
        End If
        ' Skips the error handler so both paths share the write-back of Cancel.
        GoTo Path1
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
Path1:
        eventArgs.Cancel = Cancel
    End Sub

End Class
