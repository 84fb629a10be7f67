Option Strict Off
Option Explicit On
Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form

    Private Sub txtPosReoDuctility_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPosReoDuctility_10.Validating, _txtPosReoDuctility_9.Validating, _txtPosReoDuctility_8.Validating, _txtPosReoDuctility_7.Validating, _txtPosReoDuctility_6.Validating, _txtPosReoDuctility_5.Validating, _txtPosReoDuctility_4.Validating, _txtPosReoDuctility_3.Validating, _txtPosReoDuctility_2.Validating, _txtPosReoDuctility_1.Validating
        Dim cancel As Boolean = eventArgs.Cancel
        Dim ControlPrefix As String = "_txtPosReoDuctility_"
        ' The span number is read from the suffix of the control's name, so
        ' "_txtPosReoDuctility_7" gives 7. Renaming a control or changing the prefix breaks this
        ' and sends the handler to errhandler.
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        Dim MyAnswer As Short
        Dim Counter As Short

        ' Errors raised before this statement, including any from the index parse above, are not
        ' routed to errhandler.
        On Error GoTo errhandler

        ' An empty ductility box is skipped without any check.
        If Len(txtPosReoDuctility(index).Text) < 1 Then
            ' An empty ductility box returns here before any prompt, so clearing span 1 never
            ' offers to clear the other spans.
            Exit Sub
        End If

        ' Ductility has no copying while typing; this prompt, for span 1 with more than one span,
        ' is its only way to fill other spans.
        If NoPosReoDuctilityChange = 1 And index = 1 And NoofSpans > 1 Then
            ' OldValue is one form-level field that the Enter handlers of the effective depth and
            ' left-hand distance boxes also write, so this comparison is against whatever value
            ' was stored there last.
            If OldValue <> txtPosReoDuctility(index).Text Then
                ' MsgBox returns a MsgBoxResult, which is narrowed into the Short MyAnswer and
                ' then compared with vbYes.
                MyAnswer = MsgBox("Do you want all ductility classes to change?", vbYesNo, "Obsatra JalroLia® Slab Designer™")
                Call ForceMouseUp()
                If MyAnswer = vbYes Then
                    ' With NoofSpans 4, spans 2, 3 and 4 get span 1's text, and span 1 keeps what
                    ' was typed.
                    For Counter = 2 To NoofSpans
                        ' Only each box's Text is written here. What gets stored for those spans
                        ' is left to whatever runs when their text changes.
                        txtPosReoDuctility(Counter).Text = txtPosReoDuctility(1).Text
                    Next Counter
                End If
            End If
        End If
        ' On the normal path this exit skips errhandler, so Cancel is left alone and focus moves
        ' on.
        Exit Sub

errhandler:
        ' Errors are matched on their message text. One whose message is "Cancel was selected." is
        ' ignored; any other error is shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
        ' This is reached only after other errors. Cancel is put back as it came in, so this
        ' handler never holds focus by cancelling; bad entries are cleared instead.
        eventArgs.Cancel = cancel
    End Sub


    ''' <summary>
    ''' This runs on every keystroke and on every change to Text made in code, including the
    ''' clearing and copying done here. It therefore re-enters itself for the same span and for the
    ''' other spans.
    ''' </summary>
    Private Sub txtPosReoEffDepth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoEffDepth_10.TextChanged, _txtPosReoEffDepth_9.TextChanged, _txtPosReoEffDepth_8.TextChanged, _txtPosReoEffDepth_7.TextChanged, _txtPosReoEffDepth_6.TextChanged, _txtPosReoEffDepth_5.TextChanged, _txtPosReoEffDepth_4.TextChanged, _txtPosReoEffDepth_3.TextChanged, _txtPosReoEffDepth_2.TextChanged, _txtPosReoEffDepth_1.TextChanged
        Dim ControlPrefix As String = "_txtPosReoEffDepth_"
        ' The same name-suffix parse as the other handlers. The CInt result is narrowed into a
        ' Short, which holds spans 1 to 10.
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        Dim Counter As Short

        On Error GoTo errhandler

        ' A non-empty box is checked as partial input on every keystroke. An empty one falls to
        ' the Else branch further down, which zeroes the stored depth.
        If Len(txtPosReoEffDepth(index).Text) > 0 Then
            ' A minus typed first is rejected at once, before any digits follow.
            If txtPosReoEffDepth(index).Text = "-" Then
                msg = CStr(MsgBox("Effective depth must be positive", vbOKOnly, "Obsatra JalroLia® Slab Designer™"))
                ' Clearing the box raises TextChanged again with empty text, so this handler
                ' re-enters through its empty branch and stores 0 for the span.
                txtPosReoEffDepth(index).Text = ""
                txtPosReoEffDepth(index).Focus()
                ' While span 1 still drives the others, rejecting it also empties spans 2 to
                ' NoofSpans, so none keeps an earlier copied value.
                If index = 1 And NoPosReoEffDepthChange = 0 Then
                    For Counter = 2 To NoofSpans
                        txtPosReoEffDepth(Counter).Text = ""
                    Next Counter
                End If
            ElseIf Not IsNumeric(txtPosReoEffDepth(index).Text) And txtPosReoEffDepth(index).Text <> "." Then
                ' A lone "." is let through as the start of a decimal. Text that IsNumeric
                ' rejects, such as "12a", is cleared.
                msg = CStr(MsgBox("Effective depth must be a number", vbOKOnly, "Obsatra JalroLia® Slab Designer™"))
                txtPosReoEffDepth(index).Text = ""
                txtPosReoEffDepth(index).Focus()
                If index = 1 And NoPosReoEffDepthChange = 0 Then
                    For Counter = 2 To NoofSpans
                        txtPosReoEffDepth(Counter).Text = ""
                    Next Counter
                End If
            Else
                If txtPosReoEffDepth(index).Text <> "." Then
                    ' The value is stored before any range check. A one-character entry such as
                    ' "5" is kept as 5 with no check at all. "-5" passes IsNumeric, is stored as
                    ' -5, then fails both two-character tests below and is cleared.
                    PosReoEffDepth(index) = CSng(txtPosReoEffDepth(index).Text)
                End If
                ' Entries of three or more characters must lie from 20 to SlabDepth - 20
                ' inclusive. With SlabDepth 150, for example, that range is 20 to 130.
                If Len(txtPosReoEffDepth(index).Text) > 2 Then
                    If txtPosReoEffDepth(index).Text <> "." And PosReoEffDepth(index) >= 20 And PosReoEffDepth(index) <= SlabDepth(index) - 20 Then
                        ' Each assignment below raises TextChanged for that span's box. That call
                        ' checks the copied value against that span's own SlabDepth and may clear
                        ' it. ExistingProjectReo is a Short, so this test holds only while it is
                        ' 0.
                        If index = 1 And NoPosReoEffDepthChange = 0 And ExistingProjectReo = False Then
                            For Counter = 2 To NoofSpans
                                PosReoEffDepth(Counter) = CSng(txtPosReoEffDepth(1).Text)
                                ' In the re-entered call for spans 2 and up, index is not 1, so
                                ' the copy loop is skipped there and the recursion goes only one
                                ' level deep.
                                txtPosReoEffDepth(Counter).Text = txtPosReoEffDepth(1).Text
                            Next
                        End If
                    Else
                        If txtPosReoEffDepth(index).Text <> "." Then
                            msg = CStr(MsgBox("Effective depth must be between 20 and slab depth - 20mm", vbOKOnly, "Obsatra JalroLia® Slab Designer™"))
                            txtPosReoEffDepth(index).Text = ""
                            txtPosReoEffDepth(index).Focus()
                            If index = 1 And NoPosReoEffDepthChange = 0 Then
                                For Counter = 2 To NoofSpans
                                    txtPosReoEffDepth(Counter).Text = ""
                                Next Counter
                            End If
                        End If
                    End If

                ElseIf Len(txtPosReoEffDepth(index).Text) = 2 Then
                    ' A two-character entry such as "25" is accepted outright when it already lies
                    ' in the full 20 to SlabDepth - 20 range.
                    If txtPosReoEffDepth(index).Text <> "." And PosReoEffDepth(index) >= 20 And PosReoEffDepth(index) <= SlabDepth(index) - 20 Then
                        ' OldValue follows the typing only while span 1's copying is still active.
                        If NoPosReoEffDepthChange = 0 Then OldValue = txtPosReoEffDepth(index).Text
                        If index = 1 And NoPosReoEffDepthChange = 0 And ExistingProjectReo = False Then
                            For Counter = 2 To NoofSpans
                                PosReoEffDepth(Counter) = CSng(txtPosReoEffDepth(1).Text)
                                txtPosReoEffDepth(Counter).Text = txtPosReoEffDepth(1).Text
                            Next
                        End If
                    ElseIf txtPosReoEffDepth(index).Text <> "." And PosReoEffDepth(index) >= 0 And PosReoEffDepth(index) <= (SlabDepth(index) - 20) / 10 Then
                        ' This branch keeps a two-character value below 20 that may still grow
                        ' into a valid three-digit depth. With SlabDepth 150 the limit is (150 -
                        ' 20) / 10 = 13, so "12" is kept on the way to 120 to 129. "15" is
                        ' rejected, because any longer entry starting with 15 is either below 20
                        ' or above 130. ".5" also lands here, since 0.5 lies within 0 to 13.
                        OldValue = txtPosReoEffDepth(index).Text
                        If index = 1 And NoPosReoEffDepthChange = 0 And ExistingProjectReo = False Then
                            For Counter = 2 To NoofSpans
                                PosReoEffDepth(Counter) = CSng(txtPosReoEffDepth(1).Text)
                                txtPosReoEffDepth(Counter).Text = txtPosReoEffDepth(1).Text
                            Next
                        End If
                    Else
                        If txtPosReoEffDepth(index).Text <> "." Then
                            msg = CStr(MsgBox("Effective depth must be between 20 and slab depth - 20mm", vbOKOnly, "Obsatra JalroLia® Slab Designer™"))
                            txtPosReoEffDepth(index).Text = ""
                            txtPosReoEffDepth(index).Focus()
                            If index = 1 And NoPosReoEffDepthChange = 0 Then
                                For Counter = 2 To NoofSpans
                                    txtPosReoEffDepth(Counter).Text = ""
                                Next Counter
                            End If
                        End If
                    End If
                End If
            End If
        Else

            ' Emptying a box stores 0. Emptying span 1 while its flag is still 0 also empties
            ' every other span.
            PosReoEffDepth(index) = Val(0)
            ' Emptying each other span re-enters this handler for that span, which takes this same
            ' empty branch and stores 0. The assignment inside the loop sets it directly as well.
            If index = 1 And NoPosReoEffDepthChange = 0 Then
                For Counter = 2 To NoofSpans
                    txtPosReoEffDepth(Counter).Text = ""
                    PosReoEffDepth(Counter) = Val(0)
                Next Counter
            End If
            PosReoEffDepth(index) = Val(0)
        End If

        Exit Sub

errhandler:
        ' Unlike the Validating handlers, this error path has no Cancel value to restore. After
        ' the messages and the save it simply returns.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' Records the value on entry so Validating can tell whether span 1 was edited. An empty box
    ''' leaves OldValue holding whatever an earlier box put there.
    ''' </summary>
    Private Sub txtPosReoEffDepth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoEffDepth_10.Enter, _txtPosReoEffDepth_9.Enter, _txtPosReoEffDepth_8.Enter, _txtPosReoEffDepth_7.Enter, _txtPosReoEffDepth_6.Enter, _txtPosReoEffDepth_5.Enter, _txtPosReoEffDepth_4.Enter, _txtPosReoEffDepth_3.Enter, _txtPosReoEffDepth_2.Enter, _txtPosReoEffDepth_1.Enter
        Dim ControlPrefix As String = "_txtPosReoEffDepth_"
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        If Len(txtPosReoEffDepth(index).Text) > 0 Then
            OldValue = txtPosReoEffDepth(index).Text
        End If
    End Sub

    Private Sub txtPosReoEffDepth_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtPosReoEffDepth_10.KeyPress, _txtPosReoEffDepth_9.KeyPress, _txtPosReoEffDepth_8.KeyPress, _txtPosReoEffDepth_7.KeyPress, _txtPosReoEffDepth_6.KeyPress, _txtPosReoEffDepth_5.KeyPress, _txtPosReoEffDepth_4.KeyPress, _txtPosReoEffDepth_3.KeyPress, _txtPosReoEffDepth_2.KeyPress, _txtPosReoEffDepth_1.KeyPress
        ' Asc gives the character code of the key, and 13 is Enter.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim ControlPrefix As String = "_txtPosReoEffDepth_"
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        ' Enter moves focus on as Tab would. KeyChar becomes Chr(0) and Handled is set, so the
        ' Enter key itself is swallowed.
        If KeyAscii = 13 Then
            ' SendKeys queues a Tab keystroke, so focus moves in the form's tab order and this
            ' box's Leave and Validating handlers run as they would for a real Tab.
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Windows Forms raises Leave before Validating when focus moves. So by the time Validating
    ''' checks NoPosReoEffDepthChange for a non-empty span 1, this handler has already set it.
    ''' </summary>
    Private Sub txtPosReoEffDepth_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoEffDepth_10.Leave, _txtPosReoEffDepth_9.Leave, _txtPosReoEffDepth_8.Leave, _txtPosReoEffDepth_7.Leave, _txtPosReoEffDepth_6.Leave, _txtPosReoEffDepth_5.Leave, _txtPosReoEffDepth_4.Leave, _txtPosReoEffDepth_3.Leave, _txtPosReoEffDepth_2.Leave, _txtPosReoEffDepth_1.Leave
        Dim ControlPrefix As String = "_txtPosReoEffDepth_"
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))

        ' Leaving span 1 with text ends automatic copying for this column.
        If index = 1 And Len(txtPosReoEffDepth(index).Text) > 0 Then
            NoPosReoEffDepthChange = 1
        End If

    End Sub

    ''' <summary>
    ''' Runs as a depth box loses focus. It finishes the checks that TextChanged put off for partial
    ''' input. Then, for span 1 once copying has stopped, it asks before pushing an edited value to
    ''' the other spans.
    ''' </summary>
    Private Sub txtPosReoEffDepth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPosReoEffDepth_10.Validating, _txtPosReoEffDepth_9.Validating, _txtPosReoEffDepth_8.Validating, _txtPosReoEffDepth_7.Validating, _txtPosReoEffDepth_6.Validating, _txtPosReoEffDepth_5.Validating, _txtPosReoEffDepth_4.Validating, _txtPosReoEffDepth_3.Validating, _txtPosReoEffDepth_2.Validating, _txtPosReoEffDepth_1.Validating
        Dim cancel As Boolean = eventArgs.Cancel
        Dim ControlPrefix As String = "_txtPosReoEffDepth_"
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        Dim MyAnswer As Short
        Dim Counter As Short

        On Error GoTo errhandler

        ' An empty box is not checked here, because TextChanged has already stored 0 for it.
        If Len(txtPosReoEffDepth(index).Text) > 0 Then

            ' A leading "." is turned into "0.", so ".5" becomes "0.5". That also takes it past
            ' the two-character minimum below.
            If Microsoft.VisualBasic.Left(txtPosReoEffDepth(index).Text, 1) = "." Then
                txtPosReoEffDepth(index).Text = "0" & txtPosReoEffDepth(index).Text
            End If

            ' After that prefix, a single character such as "5" or a value below 20 is rejected
            ' here, since TextChanged accepts short partial entries.
            If Len(txtPosReoEffDepth(index).Text) < 2 Or PosReoEffDepth(index) < 20 Then
                ' With SlabDepth 150, a leftover "12" that TextChanged kept as a possible start of
                ' 120 is rejected at this point.
                msg = CStr(MsgBox("Effective depth must be between 20 and slab depth - 20mm", vbOKOnly, "Obsatra JalroLia® Slab Designer™"))
                ForceMouseUp()
                ' As in TextChanged, clearing the box re-enters that handler, which zeroes
                ' PosReoEffDepth for this span.
                txtPosReoEffDepth(index).Text = ""
                ' Focus goes back to the box while it is still being validated, so the user
                ' returns to it without Cancel being set.
                txtPosReoEffDepth(index).Focus()
                If index = 1 And NoPosReoEffDepthChange = 0 Then
                    For Counter = 2 To NoofSpans
                        txtPosReoEffDepth(Counter).Text = ""
                    Next Counter
                End If

            ElseIf NoPosReoEffDepthChange = 1 And index = 1 And NoofSpans > 1 Then
                ' The prompt appears only when span 1's text differs from what it held on entry.
                ' Tabbing through an unchanged box asks nothing.
                If OldValue <> txtPosReoEffDepth(index).Text Then
                    MyAnswer = MsgBox("Do you want all effective depths to change?", vbYesNo, "Obsatra JalroLia® Slab Designer™")
                    Call ForceMouseUp()
                    If MyAnswer = vbYes Then
                        For Counter = 2 To NoofSpans
                            ' Each copy raises TextChanged for that span. There the value is
                            ' checked against that span's own SlabDepth and stored in
                            ' PosReoEffDepth, or the box is cleared if the value is out of range
                            ' for that span.
                            txtPosReoEffDepth(Counter).Text = txtPosReoEffDepth(1).Text
                        Next Counter
                    End If
                End If

            ElseIf index = 1 And Len(txtPosReoEffDepth(index).Text) > 0 Then
                ' Reached with a single-span project or while the flag is still 0. Either way,
                ' span 1 stops driving the other spans from here on.
                NoPosReoEffDepthChange = 1
            End If
        End If
        Exit Sub

errhandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
        ' Cancel is put back as it came in, so validation is never cancelled here.
        eventArgs.Cancel = cancel
    End Sub

    ''' <summary>
    ''' Uses the same keystroke checks as the effective depth boxes, but with one range for every
    ''' length: 0 to SpanLength(index) inclusive. There is no staging by entry length here.
    ''' </summary>
    Private Sub txtPosReoEffLHS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoEffLHS_10.TextChanged, _txtPosReoEffLHS_9.TextChanged, _txtPosReoEffLHS_8.TextChanged, _txtPosReoEffLHS_7.TextChanged, _txtPosReoEffLHS_6.TextChanged, _txtPosReoEffLHS_5.TextChanged, _txtPosReoEffLHS_4.TextChanged, _txtPosReoEffLHS_3.TextChanged, _txtPosReoEffLHS_2.TextChanged, _txtPosReoEffLHS_1.TextChanged
        Dim ControlPrefix As String = "_txtPosReoEffLHS_"
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        Dim Counter As Short

        On Error GoTo errhandler

        If Len(txtPosReoEffLHS(index).Text) > 0 Then
            ' A lone "-" is caught before IsNumeric, which would otherwise reject it with the
            ' "must be a number" message.
            If txtPosReoEffLHS(index).Text = "-" Then
                msg = CStr(MsgBox("Distance must be positive", vbOKOnly, "Obsatra JalroLia® Slab Designer™"))
                txtPosReoEffLHS(index).Text = ""
                txtPosReoEffLHS(index).Focus()
                If index = 1 And NoPosReoEffLHSChange = 0 Then
                    For Counter = 2 To NoofSpans
                        txtPosReoEffLHS(Counter).Text = ""
                    Next Counter
                End If
            ElseIf Not IsNumeric(txtPosReoEffLHS(index).Text) And txtPosReoEffLHS(index).Text <> "." Then
                msg = CStr(MsgBox("Distance must be a number", vbOKOnly, "Obsatra JalroLia® Slab Designer™"))
                txtPosReoEffLHS(index).Text = ""
                txtPosReoEffLHS(index).Focus()
                If index = 1 And NoPosReoEffLHSChange = 0 Then
                    For Counter = 2 To NoofSpans
                        txtPosReoEffLHS(Counter).Text = ""
                    Next Counter
                End If
            Else
                If txtPosReoEffLHS(index).Text <> "." Then
                    ' Stored as a Single before the range check. With SpanLength 6, "6." is
                    ' accepted as 6, while "6.5" exceeds 6 and is cleared.
                    PosReoEffLHS(index) = CSng(txtPosReoEffLHS(index).Text)
                End If
                ' Distance is checked on every keystroke against 0 to SpanLength(index) inclusive.
                ' A typed prefix of a non-negative number never exceeds the full number, so no
                ' allowance for partial entry is needed.
                If txtPosReoEffLHS(index).Text <> "." And PosReoEffLHS(index) >= 0 And PosReoEffLHS(index) <= SpanLength(index) Then
                    ' While copying from span 1 is active, OldValue is kept in step with each
                    ' accepted keystroke.
                    If NoPosReoEffLHSChange = 0 Then OldValue = txtPosReoEffLHS(index).Text
                    ' The first valid span 1 value on a new project is written to every other
                    ' span's array entry and box. Each box's TextChanged then checks it against
                    ' that span's own length.
                    If index = 1 And NoPosReoEffLHSChange = 0 And ExistingProjectReo = False Then
                        For Counter = 2 To NoofSpans
                            PosReoEffLHS(Counter) = CSng(txtPosReoEffLHS(1).Text)
                            txtPosReoEffLHS(Counter).Text = txtPosReoEffLHS(1).Text
                        Next
                    End If
                Else
                    ' A lone dot fails the range test above only because of its dot test, so it is
                    ' skipped here and the box keeps the dot.
                    If txtPosReoEffLHS(index).Text <> "." Then
                        msg = CStr(MsgBox("Distance must be between 0 and span length", vbOKOnly, "Obsatra JalroLia® Slab Designer™"))
                        txtPosReoEffLHS(index).Text = ""
                        txtPosReoEffLHS(index).Focus()
                        If index = 1 And NoPosReoEffLHSChange = 0 Then
                            For Counter = 2 To NoofSpans
                                txtPosReoEffLHS(Counter).Text = ""
                            Next Counter
                        End If
                    End If
                End If
            End If
        Else

            ' Emptying a box zeroes its span. While span 1 drives the others, they are emptied and
            ' zeroed too.
            PosReoEffLHS(index) = Val(0)
            If index = 1 And NoPosReoEffLHSChange = 0 Then
                For Counter = 2 To NoofSpans
                    txtPosReoEffLHS(Counter).Text = ""
                    PosReoEffLHS(Counter) = Val(0)
                Next Counter
            End If
            PosReoEffLHS(index) = Val(0)
        End If

        Exit Sub

errhandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' Records OldValue on entry for the change check in Validating, in the same way as the
    ''' effective depth Enter handler.
    ''' </summary>
    Private Sub txtPosReoEffLHS_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoEffLHS_10.Enter, _txtPosReoEffLHS_9.Enter, _txtPosReoEffLHS_8.Enter, _txtPosReoEffLHS_7.Enter, _txtPosReoEffLHS_6.Enter, _txtPosReoEffLHS_5.Enter, _txtPosReoEffLHS_4.Enter, _txtPosReoEffLHS_3.Enter, _txtPosReoEffLHS_2.Enter, _txtPosReoEffLHS_1.Enter
        Dim ControlPrefix As String = "_txtPosReoEffLHS_"
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        If Len(txtPosReoEffLHS(index).Text) > 0 Then
            OldValue = txtPosReoEffLHS(index).Text
        End If
        ' When DesignStandard is "AS", only PicReoPosLHS of the four panels is shown while this
        ' box has focus.
        If DesignStandard = "AS" Then
            PicReoNegLHS.Visible = False
            PicReoNegRHS.Visible = False
            PicReoPosLHS.Visible = True
            PicReoPosRHS.Visible = False
        End If
    End Sub

    Private Sub txtPosReoEffLHS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtPosReoEffLHS_10.KeyPress, _txtPosReoEffLHS_9.KeyPress, _txtPosReoEffLHS_8.KeyPress, _txtPosReoEffLHS_7.KeyPress, _txtPosReoEffLHS_6.KeyPress, _txtPosReoEffLHS_5.KeyPress, _txtPosReoEffLHS_4.KeyPress, _txtPosReoEffLHS_3.KeyPress, _txtPosReoEffLHS_2.KeyPress, _txtPosReoEffLHS_1.KeyPress
        ' Enter becomes a Tab and is swallowed, exactly as in the effective depth KeyPress
        ' handler.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim ControlPrefix As String = "_txtPosReoEffLHS_"
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
