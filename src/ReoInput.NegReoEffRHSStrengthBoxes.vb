' Handles the per-span input boxes for spans 2 to 10 on this form: the right-hand effective
' distance and the strength of negative reinforcement, plus the Validating step of the left-hand
' distance. Each event has one handler for the whole set of boxes, and it recovers the span number
' from the control name. TextChanged checks each edit, stores the parsed value in NegReoEffRHS or
' NegReoStrength, and copies span 2's value to spans 3 to NoofSpans while span 2's NoNeg...Change
' flag is still 0. Once the flag is 1, Validating asks before copying a changed span 2 value.
' Enter records OldValue for that comparison, so Validating depends on Enter having run first.
Option Strict Off
Option Explicit On

Partial Public Class ReoInput
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' On leaving span 2's left-hand box, if the text differs from OldValue, asks whether spans 3
	''' to NoofSpans should take the same distance. Only the box texts are written here.
	''' </summary>
	Private Sub txtNegReoEffLHS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtNegReoEffLHS_10.Validating, _txtNegReoEffLHS_9.Validating, _txtNegReoEffLHS_8.Validating, _txtNegReoEffLHS_7.Validating, _txtNegReoEffLHS_6.Validating, _txtNegReoEffLHS_5.Validating, _txtNegReoEffLHS_4.Validating, _txtNegReoEffLHS_3.Validating, _txtNegReoEffLHS_2.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
        Dim CtlName As String = "_txtNegReoeffLHS_"
        ' The span number is whatever follows the prefix, e.g. "_txtNegReoEffLHS_7" gives 7. The
        ' prefix's letter case differs from the control names, but only its length is used.
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        On Error GoTo ErrHandler:
        If Len(txtNegReoEffLHS(Index).Text) > 0 Then
            ' The flag equal to 1 means span 2 already held text on an earlier Leave. NoofSpans >
            ' 2 ensures there are later spans to update.
            If NoNegReoEffLHSChange = 1 And Index = 2 And NoofSpans > 2 Then
                If OldValue <> txtNegReoEffLHS(Index).Text Then
                    Dim answer As Short
                    Dim s As Short
                    answer = MsgBox("Do you want all effective distances of negative reinforcement to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    If answer = MsgBoxResult.Yes Then
                        For s = 3 To NoofSpans
                            txtNegReoEffLHS(s).Text = txtNegReoEffLHS(2).Text
                        Next s
                    End If
                End If
            End If
        End If
        ' Cancel is read in and written back unchanged, so this handler never holds focus in the
        ' box, even on the error path.
        GoTo ExitHandler
ErrHandler: 'Error has occured.
        ' A cancelled operation ends quietly here. Any other error shows its message and then
        ' saves the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then GoTo ExitHandler
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
ExitHandler:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Runs on every edit, including text set by code, so clearing a box below re-enters this
    ''' handler with empty text and stores 0 for that span.
    ''' </summary>
    Private Sub txtNegReoEffRHS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoEffRHS_10.TextChanged, _txtNegReoEffRHS_9.TextChanged, _txtNegReoEffRHS_8.TextChanged, _txtNegReoEffRHS_7.TextChanged, _txtNegReoEffRHS_6.TextChanged, _txtNegReoEffRHS_5.TextChanged, _txtNegReoEffRHS_4.TextChanged, _txtNegReoEffRHS_3.TextChanged, _txtNegReoEffRHS_2.TextChanged
        Dim CtlName As String = "_txtNegReoeffRHS_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        Dim s As Short 'So that other spans can be changed
        On Error GoTo ErrHandler:
        If Len(txtNegReoEffRHS(Index).Text) > 0 Then
            ' A lone minus is refused as soon as it is typed. A pasted "-5" passes IsNumeric and
            ' is refused later by the range check instead.
            If txtNegReoEffRHS(Index).Text = "-" Then
                msg = MsgBox("Distance must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtNegReoEffRHS(Index).Text = ""
                txtNegReoEffRHS(Index).Focus()
                ' While span 2 is still uncommitted, later spans mirror it, so clearing span 2
                ' clears them too.
                If Index = 2 And NoNegReoEffRHSChange = 0 Then
                    For s = 3 To NoofSpans
                        txtNegReoEffRHS(s).Text = ""
                    Next s
                End If
            ElseIf Not IsNumeric((txtNegReoEffRHS(Index).Text)) And txtNegReoEffRHS(Index).Text <> "." Then
                msg = MsgBox("Distance must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtNegReoEffRHS(Index).Text = ""
                txtNegReoEffRHS(Index).Focus()
                If Index = 2 And NoNegReoEffRHSChange = 0 Then
                    For s = 3 To NoofSpans
                        txtNegReoEffRHS(s).Text = ""
                    Next s
                End If
            Else
                ' A lone "." is left in the box so the user can go on to type ".5". The array
                ' keeps its previous value until the text is numeric.
                If txtNegReoEffRHS(Index).Text <> "." Then
                    NegReoEffRHS(Index) = txtNegReoEffRHS(Index).Text
                End If
                ' Both bounds are inclusive: with SpanLength(4) = 6, "6" is accepted and "7" is
                ' refused.
                If txtNegReoEffRHS(Index).Text <> "." And NegReoEffRHS(Index) >= 0 And NegReoEffRHS(Index) <= SpanLength(Index) Then
                    ' OldValue follows each valid edit only before the first commit. Afterwards it
                    ' keeps the value recorded on Enter, which Validating compares against.
                    If NoNegReoEffRHSChange = 0 Then OldValue = txtNegReoEffRHS(Index).Text
                    ' Copying happens only for span 2, only before its first commit, and only when
                    ' ExistingProjectReo is 0. Writing each later box re-enters this handler for
                    ' that span, with the same value.
                    If Index = 2 And NoNegReoEffRHSChange = 0 And ExistingProjectReo = 0 Then 'If index = 2 (2nd span) and value has not been changed in 2 already
                        'change others to same value as 2. i.e. constant value along length of beam
                        For s = 3 To NoofSpans
                            NegReoEffRHS(s) = txtNegReoEffRHS(2).Text
                            txtNegReoEffRHS(s).Text = txtNegReoEffRHS(2).Text
                        Next s
                    End If
                ElseIf txtNegReoEffRHS(Index).Text <> "." Then 'Is not a number between 0 and SpanLength
                    msg = MsgBox("Distance must be between 0 and span length", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtNegReoEffRHS(Index).Text = ""
                    txtNegReoEffRHS(Index).Focus()
                    If Index = 2 And NoNegReoEffRHSChange = 0 Then
                        For s = 3 To NoofSpans
                            txtNegReoEffRHS(s).Text = ""
                        Next s
                    End If
                End If
            End If
        Else
            ' An empty box stores 0 for the span. While span 2 is uncommitted, the later spans are
            ' also emptied and zeroed.
            NegReoEffRHS(Index) = 0
            If Index = 2 And NoNegReoEffRHSChange = 0 Then
                For s = 3 To NoofSpans
                    txtNegReoEffRHS(s).Text = ""
                    NegReoEffRHS(s) = 0
                Next s
            End If
            NegReoEffRHS(Index) = 0
        End If
        Exit Sub
ErrHandler: 'Error has occured.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    ''' <summary>
    ''' OldValue is set only when the box has text, so entering an empty box leaves OldValue as some
    ''' earlier box set it. For DesignStandard "AS", only the negative right-hand picture is shown.
    ''' </summary>
    Private Sub txtNegReoEffRHS_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoEffRHS_10.Enter, _txtNegReoEffRHS_9.Enter, _txtNegReoEffRHS_8.Enter, _txtNegReoEffRHS_7.Enter, _txtNegReoEffRHS_6.Enter, _txtNegReoEffRHS_5.Enter, _txtNegReoEffRHS_4.Enter, _txtNegReoEffRHS_3.Enter, _txtNegReoEffRHS_2.Enter
        Dim CtlName As String = "_txtNegReoeffRHS_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        If Len(txtNegReoEffRHS(Index).Text) > 0 Then OldValue = txtNegReoEffRHS(Index).Text

        If DesignStandard = "AS" Then
            PicReoNegLHS.Visible = False
            PicReoNegRHS.Visible = True
            PicReoPosLHS.Visible = False
            PicReoPosRHS.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter is turned into a Tab, so focus moves on and Leave and Validating run just as
    ''' they would for Tab.
    ''' </summary>
    Private Sub txtNegReoEffRHS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtNegReoEffRHS_10.KeyPress, _txtNegReoEffRHS_9.KeyPress, _txtNegReoEffRHS_8.KeyPress, _txtNegReoEffRHS_7.KeyPress, _txtNegReoEffRHS_6.KeyPress, _txtNegReoEffRHS_5.KeyPress, _txtNegReoEffRHS_4.KeyPress, _txtNegReoEffRHS_3.KeyPress, _txtNegReoEffRHS_2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim CtlName As String = "_txtNegReoeffRHS_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        ' A zeroed character is marked handled, so nothing is inserted into the box.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtNegReoEffRHS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoEffRHS_10.Leave, _txtNegReoEffRHS_9.Leave, _txtNegReoEffRHS_8.Leave, _txtNegReoEffRHS_7.Leave, _txtNegReoEffRHS_6.Leave, _txtNegReoEffRHS_5.Leave, _txtNegReoEffRHS_4.Leave, _txtNegReoEffRHS_3.Leave, _txtNegReoEffRHS_2.Leave
        Dim CtlName As String = "_txtNegReoeffRHS_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        On Error GoTo ErrHandler:
        If Len(txtNegReoEffRHS(Index).Text) > 0 Then
            ' A leading dot gets a zero in front, e.g. ".25" becomes "0.25". That Text change runs
            ' TextChanged again with the full number.
            If Microsoft.VisualBasic.Left(txtNegReoEffRHS(Index).Text, 1) = "." Then txtNegReoEffRHS(Index).Text = "0" & txtNegReoEffRHS(Index).Text
        End If
        ' Span 2 counts as committed from its first Leave with text. Leave fires before
        ' Validating, so Validating on that same exit already sees the flag as 1. It then finds
        ' OldValue equal to the text, set in TextChanged, and does not prompt.
        If Index = 2 And Len(txtNegReoEffRHS(Index).Text) > 0 Then NoNegReoEffRHSChange = 1
        If DesignStandard = "AS" Then
            PicReoNegLHS.Visible = False
            PicReoNegRHS.Visible = False
            PicReoPosLHS.Visible = False
            PicReoPosRHS.Visible = False
        End If
        Exit Sub
ErrHandler: 'Error has occured.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    ''' <summary>
    ''' After span 2 is committed, a changed value prompts here. Each box text written below runs
    ''' txtNegReoEffRHS_TextChanged for that span, which stores the value without copying further,
    ''' because the flag is now 1.
    ''' </summary>
    Private Sub txtNegReoEffRHS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtNegReoEffRHS_10.Validating, _txtNegReoEffRHS_9.Validating, _txtNegReoEffRHS_8.Validating, _txtNegReoEffRHS_7.Validating, _txtNegReoEffRHS_6.Validating, _txtNegReoEffRHS_5.Validating, _txtNegReoEffRHS_4.Validating, _txtNegReoEffRHS_3.Validating, _txtNegReoEffRHS_2.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CtlName As String = "_txtNegReoeffRHS_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        On Error GoTo ErrHandler:
        If Len(txtNegReoEffRHS(Index).Text) > 0 Then
            If NoNegReoEffRHSChange = 1 And Index = 2 And NoofSpans > 2 Then
                If OldValue <> txtNegReoEffRHS(Index).Text Then
                    Dim answer As Short
                    Dim s As Short
                    answer = MsgBox("Do you want all effective distances of negative reinforcement to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    If answer = MsgBoxResult.Yes Then
                        For s = 3 To NoofSpans
                            txtNegReoEffRHS(s).Text = txtNegReoEffRHS(2).Text
                        Next s
                    End If
                End If
            End If
        End If
        GoTo ExitHandler
ErrHandler: 'Error has occured.
        If ErrorToString(Err.Number) = "Cancel was selected." Then GoTo ExitHandler
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
ExitHandler:
        ' Focus is never held. The handler only offers to spread the new span 2 distance to later
        ' spans.
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Follows the distance handler, but the range is 300 to 550. The range check waits until the
    ''' text has at least 3 characters, so "3" and "30" are not refused while "300" is being typed.
    ''' </summary>
    Private Sub txtNegReoStrength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoStrength_10.TextChanged, _txtNegReoStrength_9.TextChanged, _txtNegReoStrength_8.TextChanged, _txtNegReoStrength_7.TextChanged, _txtNegReoStrength_6.TextChanged, _txtNegReoStrength_5.TextChanged, _txtNegReoStrength_4.TextChanged, _txtNegReoStrength_3.TextChanged, _txtNegReoStrength_2.TextChanged
        Dim CtlName As String = "_txtNegReoStrength_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        Dim s As Short 'So that other spans can be changed
        On Error GoTo ErrHandler:
        If Len(txtNegReoStrength(Index).Text) > 0 Then
            ' Same intermediate-entry rules as the distance boxes: a lone "-" is refused, and a
            ' lone "." is left in the box without being stored.
            If txtNegReoStrength(Index).Text = "-" Then
                msg = MsgBox("strength must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtNegReoStrength(Index).Text = ""
                txtNegReoStrength(Index).Focus()
                If Index = 2 And NoNegReoStrengthChange = 0 Then
                    For s = 3 To NoofSpans
                        txtNegReoStrength(s).Text = ""
                    Next s
                End If
            ElseIf Not IsNumeric((txtNegReoStrength(Index).Text)) And txtNegReoStrength(Index).Text <> "." Then
                msg = MsgBox("strength must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtNegReoStrength(Index).Text = ""
                txtNegReoStrength(Index).Focus()
                If Index = 2 And NoNegReoStrengthChange = 0 Then
                    For s = 3 To NoofSpans
                        txtNegReoStrength(s).Text = ""
                    Next s
                End If
            Else
                If txtNegReoStrength(Index).Text <> "." Then
                    ' Values of one or two characters are stored here without the range check that
                    ' follows.
                    NegReoStrength(Index) = txtNegReoStrength(Index).Text
                End If
                If Len(txtNegReoStrength(Index).Text) >= 3 Then
                    ' Bounds are inclusive: "250" and "600" are refused, "300" and "550" are
                    ' accepted.
                    If txtNegReoStrength(Index).Text <> "." And NegReoStrength(Index) >= 300 And NegReoStrength(Index) <= 550 Then
                        ' Unlike the distance handler, OldValue follows every valid strength,
                        ' whether or not span 2 is committed.
                        OldValue = txtNegReoStrength(Index).Text
                        If Index = 2 And NoNegReoStrengthChange = 0 And ExistingProjectReo = 0 Then 'If index = 2 (2nd span) and value has not been changed in 2 already
                            'change others to same value as 2. i.e. constant value along length of beam
                            For s = 3 To NoofSpans
                                NegReoStrength(s) = txtNegReoStrength(2).Text
                                txtNegReoStrength(s).Text = txtNegReoStrength(2).Text
                            Next s
                            ' The strength flag is set as soon as span 2 holds a valid value.
                            ' After "300" has been copied to the other spans, editing span 2 to
                            ' "350" does not copy again in this handler.
                            NoNegReoStrengthChange = 1
                        End If
                    ElseIf txtNegReoStrength(Index).Text <> "." Then
                        msg = MsgBox("strength must be between 300 and 550", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtNegReoStrength(Index).Text = ""
                        txtNegReoStrength(Index).Focus()
                        ' Once the flag is 1, refusing span 2's value clears only span 2 and
                        ' leaves the later spans as they are.
                        If Index = 2 And NoNegReoStrengthChange = 0 Then
                            For s = 3 To NoofSpans
                                txtNegReoStrength(s).Text = ""
                            Next s
                        End If
                    End If
                End If
            End If
        Else
            ' An empty box stores 0 for the span. While span 2 is uncommitted, the later boxes are
            ' emptied too, and each empty box then stores 0 through its own TextChanged.
            NegReoStrength(Index) = 0
            If Index = 2 And NoNegReoStrengthChange = 0 Then
                For s = 3 To NoofSpans
                    txtNegReoStrength(s).Text = ""
                Next s
            End If
        End If
        Exit Sub
ErrHandler: 'Error has occured.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    ''' <summary>
    ''' Records the value on entry. No reinforcement pictures change for strength boxes.
    ''' </summary>
    Private Sub txtNegReoStrength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoStrength_10.Enter, _txtNegReoStrength_9.Enter, _txtNegReoStrength_8.Enter, _txtNegReoStrength_7.Enter, _txtNegReoStrength_6.Enter, _txtNegReoStrength_5.Enter, _txtNegReoStrength_4.Enter, _txtNegReoStrength_3.Enter, _txtNegReoStrength_2.Enter
        Dim CtlName As String = "_txtNegReoStrength_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        If Len(txtNegReoStrength(Index).Text) > 0 Then OldValue = txtNegReoStrength(Index).Text
    End Sub

    ''' <summary>
    ''' Enter moves on as a Tab, exactly as in the distance boxes.
    ''' </summary>
    Private Sub txtNegReoStrength_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtNegReoStrength_10.KeyPress, _txtNegReoStrength_9.KeyPress, _txtNegReoStrength_8.KeyPress, _txtNegReoStrength_7.KeyPress, _txtNegReoStrength_6.KeyPress, _txtNegReoStrength_5.KeyPress, _txtNegReoStrength_4.KeyPress, _txtNegReoStrength_3.KeyPress, _txtNegReoStrength_2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim CtlName As String = "_txtNegReoStrength_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtNegReoStrength_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtNegReoStrength_10.Leave, _txtNegReoStrength_9.Leave, _txtNegReoStrength_8.Leave, _txtNegReoStrength_7.Leave, _txtNegReoStrength_6.Leave, _txtNegReoStrength_5.Leave, _txtNegReoStrength_4.Leave, _txtNegReoStrength_3.Leave, _txtNegReoStrength_2.Leave
        Dim CtlName As String = "_txtNegReoStrength_"
        Dim Index As Short = CInt(eventSender.name.substring(CtlName.Length, eventSender.name.length - CtlName.Length))
        On Error GoTo ErrHandler:
        ' Runs even on an empty box: Left of an empty text is empty, so nothing changes.
        If Microsoft.VisualBasic.Left(txtNegReoStrength(Index).Text, 1) = "." Then txtNegReoStrength(Index).Text = "0" & txtNegReoStrength(Index).Text
        ' Commits span 2's strength on the first Leave with text, even if TextChanged never
        ' accepted a value in range.
        If Index = 2 And Len(txtNegReoStrength(Index).Text) > 0 Then NoNegReoStrengthChange = 1
        Exit Sub
ErrHandler: 'Error has occured.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

End Class
