' Checks and stores two sets of per-span values typed into text boxes indexed 2 to 10: the
' negative reinforcement centre depth and the left-hand negative reinforcement distance. Each
' TextChanged handler checks the text as it is typed and writes the number into NegReoCentre or
' NegReoEffLHS. Box 2 acts as a master. While its NoNegReoCentreChange or NoNegReoEffLHSChange
' flag is 0, a valid entry in it is copied to spans 3 through NoofSpans, and clearing it clears
' them. Enter saves the box's text in the shared OldValue, which the centre depth's Validating
' handler compares against. Validating or Leave sets the flag to 1 once box 2 holds text, and this
' ends the automatic copying.
Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form

    Private Sub txtNegReoCentre_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoCentre_10.TextChanged, _txtNegReoCentre_9.TextChanged, _txtNegReoCentre_8.TextChanged, _txtNegReoCentre_7.TextChanged, _txtNegReoCentre_6.TextChanged, _txtNegReoCentre_5.TextChanged, _txtNegReoCentre_4.TextChanged, _txtNegReoCentre_3.TextChanged, _txtNegReoCentre_2.TextChanged
        Dim NamePrefix As String = "_txtNegReoCentre_"
        ' The index is the part of the sender's name after the prefix. For "_txtNegReoCentre_10"
        ' the prefix is 17 characters, so the rest is "10" and the index is 10.
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        Dim i As Short
        With txtNegReoCentre(Index)
            ' Any runtime error in the block jumps to ErrorHandler below.
            On Error GoTo ErrorHandler

            ' An empty box takes the final Else, which sets the stored depth to 0.
            If Len(.Text) > 0 Then
                If .Text = "-" Then
                    Msg = MsgBox("Depth must be positive", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                    .Text = ""
                    .Focus()
                    ' While box 2 is still the master, an invalid entry there also blanks the
                    ' later spans. Each blanked box raises its own TextChanged, which zeroes its
                    ' stored depth.
                    If Index = 2 And NoNegReoCentreChange = 0 Then
                        For i = 3 To NoofSpans
                            txtNegReoCentre(i).Text = ""
                        Next i
                    End If


                ElseIf Not IsNumeric(.Text) And .Text <> "." Then
                    Msg = MsgBox("Depth must be a number", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                    .Text = ""
                    .Focus()
                    If Index = 2 And NoNegReoCentreChange = 0 Then
                        For i = 3 To NoofSpans
                            txtNegReoCentre(i).Text = ""
                        Next i
                    End If
                Else
                    ' The stored depth is not updated while the text is only ".", so it keeps its
                    ' last number.
                    If .Text <> "." Then NegReoCentre(Index) = .Text
                    ' The range check waits until at least two characters are typed, so a first
                    ' digit such as "3" is not rejected on its way to "30". Validating later
                    ' rejects anything still shorter than two characters.
                    If Len(.Text) >= 2 Then
                        ' The depth must be at least 20 and at most 55 below both this span's slab
                        ' depth and the previous span's. For example, with slab depths of 200 and
                        ' 250 the upper limit is 145.
                        If (.Text <> "." And NegReoCentre(Index) >= 20 And NegReoCentre(Index) <= SlabDepth(Index - 1) - 55) And NegReoCentre(Index) <= SlabDepth(Index) - 55 Then
                            If DesignStandard = "BS" And NegReoCentre(Index) < 25 Then
                                'BS492.8.1.5.5 Cover to Reinforcement
                                Msg = MsgBox("Minimum recommended value is 25mm.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            End If
                            ' Copying happens only from box 2, only before the user has confirmed
                            ' box 2, and only when ExistingProjectReo is 0. Each assignment to a
                            ' later box raises that box's TextChanged as well.
                            If Index = 2 And NoNegReoCentreChange = 0 And ExistingProjectReo = 0 Then
                                For i = 3 To NoofSpans
                                    NegReoCentre(i) = txtNegReoCentre(2).Text
                                    txtNegReoCentre(i).Text = txtNegReoCentre(2).Text
                                Next i
                            End If

                        ' An out-of-range number is cleared and focus returns to the box. A lone
                        ' "." is left alone.
                        ElseIf .Text <> "." Then
                            Msg = MsgBox("Depth must be between 20 and slab depth - 55mm", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            .Text = ""
                            .Focus()
                            If Index = 2 And NoNegReoCentreChange = 0 Then
                                For i = 3 To NoofSpans
                                    txtNegReoCentre(i).Text = ""
                                Next i
                            End If
                        End If
                    End If
                End If
            Else
                ' Clearing the box counts as a depth of 0.
                NegReoCentre(Index) = 0
                If Index = 2 And NoNegReoCentreChange = 0 Then
                    For i = 3 To NoofSpans
                        txtNegReoCentre(i).Text = ""
                    Next i
                End If
            End If
            Exit Sub
' A "Cancel was selected." error is ignored. Any other error is shown to the user, followed by a
' notice, and then SaveProject is called.
ErrorHandler:
            If ErrorToString(Err.Number) = "Cancel was selected." Then
            Else
                MsgBox(ErrorToString(Err.Number))
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
            End If
        End With
    End Sub

    Private Sub txtNegReoCentre_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoCentre_10.Enter, _txtNegReoCentre_9.Enter, _txtNegReoCentre_8.Enter, _txtNegReoCentre_7.Enter, _txtNegReoCentre_6.Enter, _txtNegReoCentre_5.Enter, _txtNegReoCentre_4.Enter, _txtNegReoCentre_3.Enter, _txtNegReoCentre_2.Enter
        Dim NamePrefix As String = "_txtNegReoCentre_"
        ' The index is found the same way as in TextChanged.
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        ' OldValue is shared by every box. If this box is empty, OldValue keeps whatever the last
        ' non-empty box left in it.
        If Len(txtNegReoCentre(Index).Text) > 0 Then OldValue = txtNegReoCentre(Index).Text
    End Sub

    Private Sub txtNegReoCentre_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtNegReoCentre_10.KeyPress, _txtNegReoCentre_9.KeyPress, _txtNegReoCentre_8.KeyPress, _txtNegReoCentre_7.KeyPress, _txtNegReoCentre_6.KeyPress, _txtNegReoCentre_5.KeyPress, _txtNegReoCentre_4.KeyPress, _txtNegReoCentre_3.KeyPress, _txtNegReoCentre_2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtNegReoCentre_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        ' Pressing Enter is turned into a Tab so focus moves to the next control. Setting KeyAscii
        ' to 0 marks the Enter key as handled so it does not reach the box.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtNegReoCentre_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoCentre_10.Leave, _txtNegReoCentre_9.Leave, _txtNegReoCentre_8.Leave, _txtNegReoCentre_7.Leave, _txtNegReoCentre_6.Leave, _txtNegReoCentre_5.Leave, _txtNegReoCentre_4.Leave, _txtNegReoCentre_3.Leave, _txtNegReoCentre_2.Leave
        Dim NamePrefix As String = "_txtNegReoCentre_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        With txtNegReoCentre(Index)
            On Error GoTo ErrorHandler

            ' This runs under the same error handler as the other handlers.
            If Index = 2 And Len(.Text) > 0 Then
            End If
            Exit Sub
ErrorHandler:
            If ErrorToString(Err.Number) = "Cancel was selected." Then
            Else
                MsgBox(ErrorToString(Err.Number))
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
            End If
        End With
    End Sub

    Private Sub txtNegReoCentre_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtNegReoCentre_10.Validating, _txtNegReoCentre_9.Validating, _txtNegReoCentre_8.Validating, _txtNegReoCentre_7.Validating, _txtNegReoCentre_6.Validating, _txtNegReoCentre_5.Validating, _txtNegReoCentre_4.Validating, _txtNegReoCentre_3.Validating, _txtNegReoCentre_2.Validating
        ' The starting Cancel value is kept here and written back on the way out.
        Dim cancel As Boolean = eventArgs.Cancel
        Dim NamePrefix As String = "_txtNegReoCentre_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        Dim ReplyToAll As Short
        Dim i As Short
        With txtNegReoCentre(Index)
            On Error GoTo ErrorHandler

            If Len(.Text) > 0 Then
                ' A leading "." becomes "0.", so ".5" turns into "0.5". Changing the text also
                ' raises TextChanged again.
                If Microsoft.VisualBasic.Left(.Text, 1) = "." Then .Text = "0" & .Text
                ' A single character cannot be a valid depth, because the minimum is 20.
                If Len(.Text) < 2 Then
                    Msg = MsgBox("Depth must be between 20 and slab depth - 55mm", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    .Text = ""
                    .Focus()
                    If Index = 2 And NoNegReoCentreChange = 0 Then
                        For i = 3 To NoofSpans
                            txtNegReoCentre(i).Text = ""
                        Next i
                    End If
                Else
                    ' Once box 2 has been confirmed and there are more than two spans, a changed
                    ' value in box 2 is not copied automatically. The user is asked whether to
                    ' change all spans instead.
                    If NoNegReoCentreChange = 1 And Index = 2 And NoofSpans > 2 Then
                        If OldValue <> .Text Then
                            ReplyToAll = MsgBox("Do you want all depths to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                            ForceMouseUp()
                            If ReplyToAll = 6 Then ' 6 = YES
                                For i = 3 To NoofSpans
                                    ' Each copied text raises that box's TextChanged, which checks
                                    ' it and stores it in NegReoCentre.
                                    txtNegReoCentre(i).Text = txtNegReoCentre(2).Text
                                Next i
                            End If
                        End If
                    ElseIf Index = 2 And Len(.Text) > 0 Then
                        ' The first time box 2 is confirmed with text, it stops being the
                        ' automatic master for later edits.
                        NoNegReoCentreChange = 1
                    End If
                    ' The change flags and the recalculation happen only when the text differs
                    ' from the value saved on Enter.
                    If OldValue <> .Text Then
                        NegReoCentreChanged = 1 'global
                        ShowCompositeinput = 0
                        CALCkcs()
                    End If
                End If
            End If
            Exit Sub
ErrorHandler:
            If ErrorToString(Err.Number) = "Cancel was selected." Then
            Else
                MsgBox(ErrorToString(Err.Number))
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
            End If
        End With
        ' This line is reached only after ErrorHandler runs, because the normal path leaves
        ' earlier through Exit Sub.
        eventArgs.Cancel = cancel
    End Sub

    Private Sub txtNegReoEffLHS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoEffLHS_10.TextChanged, _txtNegReoEffLHS_9.TextChanged, _txtNegReoEffLHS_8.TextChanged, _txtNegReoEffLHS_7.TextChanged, _txtNegReoEffLHS_6.TextChanged, _txtNegReoEffLHS_5.TextChanged, _txtNegReoEffLHS_4.TextChanged, _txtNegReoEffLHS_3.TextChanged, _txtNegReoEffLHS_2.TextChanged
        Dim NamePrefix As String = "_txtNegReoeffLHS_"
        ' The prefix here has different letter case from the control names, but it is still 17
        ' characters long, and only its length is used to cut out the index.
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        Dim i As Short
        With txtNegReoEffLHS(Index)
            On Error GoTo ErrorHandler

            If Len(.Text) > 0 Then
                If .Text = "-" Then
                    Msg = MsgBox("Distance must be positive", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                    .Text = ""
                    .Focus()
                    If Index = 2 And NoNegReoEffLHSChange = 0 Then
                        For i = 3 To NoofSpans
                            txtNegReoEffLHS(i).Text = ""
                        Next i
                    End If
                ElseIf Not IsNumeric(.Text) And .Text <> "." Then
                    Msg = MsgBox("Distance must be a number", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                    .Text = ""
                    .Focus()
                    If Index = 2 And NoNegReoEffLHSChange = 0 Then
                        For i = 3 To NoofSpans
                            txtNegReoEffLHS(i).Text = ""
                        Next i
                    End If
                Else
                    ' As with the depth, a lone "." leaves the stored value unchanged.
                    If .Text <> "." Then NegReoEffLHS(Index) = .Text
                    ' The distance must lie between 0 and the previous span's SpanLength,
                    ' inclusive. Unlike the depth, there is no minimum length, so a single digit
                    ' is checked straight away.
                    If .Text <> "." And NegReoEffLHS(Index) >= 0 And NegReoEffLHS(Index) <= SpanLength(Index - 1) Then
                        ' While box 2 is still the master, every valid keystroke also updates
                        ' OldValue.
                        If NoNegReoEffLHSChange = 0 Then OldValue = .Text
                        ' Same copying rule as for the depth. Each copied text raises that box's
                        ' TextChanged, which checks it against that box's own span length.
                        If Index = 2 And NoNegReoEffLHSChange = 0 And ExistingProjectReo = 0 Then
                            For i = 3 To NoofSpans
                                NegReoEffLHS(i) = txtNegReoEffLHS(2).Text
                                txtNegReoEffLHS(i).Text = txtNegReoEffLHS(2).Text
                            Next i
                        End If

                    Else
                        If .Text <> "." Then
                            Msg = MsgBox("Distance must be between 0 and span length", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            .Text = ""
                            ' Focus is only moved back when the form is visible, so values set
                            ' while the form is hidden are cleared without a focus call.
                            If Me.Visible Then .Focus()
                            If Index = 2 And NoNegReoEffLHSChange = 0 Then
                                For i = 3 To NoofSpans
                                    txtNegReoEffLHS(i).Text = ""
                                Next i
                            End If
                        End If
                    End If
                End If
            Else
                ' Clearing the box counts as a distance of 0.
                NegReoEffLHS(Index) = 0
                If Index = 2 And NoNegReoEffLHSChange = 0 Then
                    ' Clearing the master box 2 also zeroes the stored distances for the later
                    ' spans directly, as well as blanking their boxes.
                    For i = 3 To NoofSpans
                        txtNegReoEffLHS(i).Text = ""
                        NegReoEffLHS(i) = 0
                    Next i
                End If
                NegReoEffLHS(Index) = 0
            End If
            Exit Sub
ErrorHandler:
            If ErrorToString(Err.Number) = "Cancel was selected." Then
            Else
                MsgBox(ErrorToString(Err.Number))
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
            End If
        End With
    End Sub

    Private Sub txtNegReoEffLHS_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoEffLHS_10.Enter, _txtNegReoEffLHS_9.Enter, _txtNegReoEffLHS_8.Enter, _txtNegReoEffLHS_7.Enter, _txtNegReoEffLHS_6.Enter, _txtNegReoEffLHS_5.Enter, _txtNegReoEffLHS_4.Enter, _txtNegReoEffLHS_3.Enter, _txtNegReoEffLHS_2.Enter
        Dim NamePrefix As String = "_txtNegReoeffLHS_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        If Len(txtNegReoEffLHS(Index).Text) > 0 Then OldValue = txtNegReoEffLHS(Index).Text
        ' For the "AS" design standard, entering a distance box shows only the negative left-hand
        ' picture. Leave hides all four pictures again.
        If DesignStandard = "AS" Then
            PicReoNegLHS.Visible = True
            PicReoNegRHS.Visible = False
            PicReoPosLHS.Visible = False
            PicReoPosRHS.Visible = False
        End If
    End Sub

    Private Sub txtNegReoEffLHS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtNegReoEffLHS_10.KeyPress, _txtNegReoEffLHS_9.KeyPress, _txtNegReoEffLHS_8.KeyPress, _txtNegReoEffLHS_7.KeyPress, _txtNegReoEffLHS_6.KeyPress, _txtNegReoEffLHS_5.KeyPress, _txtNegReoEffLHS_4.KeyPress, _txtNegReoEffLHS_3.KeyPress, _txtNegReoEffLHS_2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtNegReoeffLHS_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        ' Enter is turned into a Tab and swallowed, the same as for the depth boxes.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtNegReoEffLHS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoEffLHS_10.Leave, _txtNegReoEffLHS_9.Leave, _txtNegReoEffLHS_8.Leave, _txtNegReoEffLHS_7.Leave, _txtNegReoEffLHS_6.Leave, _txtNegReoEffLHS_5.Leave, _txtNegReoEffLHS_4.Leave, _txtNegReoEffLHS_3.Leave, _txtNegReoEffLHS_2.Leave
        Dim NamePrefix As String = "_txtNegReoeffLHS_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        With txtNegReoEffLHS(Index)
            On Error GoTo ErrorHandler

            If Len(.Text) > 0 Then
                ' A leading "." is padded to "0.", which raises TextChanged again with the padded
                ' text.
                If Microsoft.VisualBasic.Left(.Text, 1) = "." Then .Text = "0" & .Text
            End If
            ' Leaving box 2 with text ends automatic copying of the distance to later spans. There
            ' is no Validating handler for these boxes, so this is where that happens.
            If Index = 2 And Len(.Text) > 0 Then
                NoNegReoEffLHSChange = 1
            End If
            If DesignStandard = "AS" Then
                PicReoNegLHS.Visible = False
                PicReoNegRHS.Visible = False
                PicReoPosLHS.Visible = False
                PicReoPosRHS.Visible = False
            End If
            Exit Sub
' Same error handling as the other handlers: a cancel is ignored, and any other error is shown
' before SaveProject is called.
ErrorHandler:
            If ErrorToString(Err.Number) = "Cancel was selected." Then
            Else
                MsgBox(ErrorToString(Err.Number))
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
            End If
        End With
    End Sub

End Class
