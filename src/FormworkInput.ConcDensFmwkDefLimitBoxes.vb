' Event handlers for three rows of per-span text boxes (concrete density, formwork deflection
' limit and maximum deflection), with one box for each of up to ten spans. Each handler takes the
' span number from the sending control's name and works on that element of the control arrays and
' the matching value arrays. Enter stores the box's text in OldValue. TextChanged, for the two
' deflection rows, parses each keystroke into FmwkDefLimit or MaxFmwkDef. Validating checks the
' value and, for span 1, offers to copy it to the other spans. Flags record whether span 1 has
' been filled yet, which decides if span 1's value is copied or cleared across spans 2 to
' NoofSpans, and unexpected errors show a message and then save the project.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class FormworkInput
    Inherits System.Windows.Forms.Form

    ' Dimension Text Boxes

    Private Sub txtConcDens_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtConcDens_9.Enter, _txtConcDens_8.Enter, _txtConcDens_7.Enter, _txtConcDens_6.Enter, _txtConcDens_5.Enter, _txtConcDens_4.Enter, _txtConcDens_3.Enter, _txtConcDens_2.Enter, _txtConcDens_10.Enter, _txtConcDens_1.Enter

        Dim Index As Short
        Const PrefixTextBoxConcDens_ As String = "_txtConcDens_"
        ' The span number is the text after the fixed prefix in the control name, so
        ' "_txtConcDens_10" gives 10 and "_txtConcDens_3" gives 3.
        Index = CType(eventSender.name.substring(PrefixTextBoxConcDens_.length, eventSender.name.length - PrefixTextBoxConcDens_.Length), Int32)

        ' OldValue is shared by every box in this file and is only overwritten when the entered
        ' box has text, so entering an empty box leaves the value from the box entered before;
        ' Validating compares against it to decide whether span 1 changed.
        If Len(txtConcDens(Index).Text) > 0 Then
            OldValue = txtConcDens(Index).Text
        End If

    End Sub
    ''' <summary>
    ''' Turns the Enter key (13) into a Tab keystroke so focus moves to the next box; setting
    ''' KeyAscii to 0 and Handled keeps the carriage return out of the text box, while every other
    ''' key passes through unchanged.
    ''' </summary>
    Private Sub txtConcDens_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtConcDens_9.KeyPress, _txtConcDens_8.KeyPress, _txtConcDens_7.KeyPress, _txtConcDens_6.KeyPress, _txtConcDens_5.KeyPress, _txtConcDens_4.KeyPress, _txtConcDens_3.KeyPress, _txtConcDens_2.KeyPress, _txtConcDens_10.KeyPress, _txtConcDens_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short
        Const PrefixTextBoxConcDens_ As String = "_txtConcDens_"
        Index = CType(eventSender.name.substring(PrefixTextBoxConcDens_.length, eventSender.name.length - PrefixTextBoxConcDens_.Length), Int32)
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets the density flag when any span's box is left holding text, not only span 1; once set,
    ''' an out-of-range span 1 value no longer clears the other spans.
    ''' </summary>
    Private Sub txtConcDens_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtConcDens_9.Leave, _txtConcDens_8.Leave, _txtConcDens_7.Leave, _txtConcDens_6.Leave, _txtConcDens_5.Leave, _txtConcDens_4.Leave, _txtConcDens_3.Leave, _txtConcDens_2.Leave, _txtConcDens_10.Leave, _txtConcDens_1.Leave
        Dim Index As Short
        Const PrefixTextBoxConcDens_ As String = "_txtConcDens_"
        Index = CType(eventSender.name.substring(PrefixTextBoxConcDens_.length, eventSender.name.length - PrefixTextBoxConcDens_.Length), Int32)
        If Len(txtConcDens(Index).Text) > 0 Then
            NoConcDensChange = 1
        End If
    End Sub

    Private Sub txtConcDens_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtConcDens_9.Validating, _txtConcDens_8.Validating, _txtConcDens_7.Validating, _txtConcDens_6.Validating, _txtConcDens_5.Validating, _txtConcDens_4.Validating, _txtConcDens_3.Validating, _txtConcDens_2.Validating, _txtConcDens_10.Validating, _txtConcDens_1.Validating
        ' Cancel starts from the incoming value and is written back at PROC_EXIT on every path,
        ' including the error paths, so focus is held only when a range check fails.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short
        Dim i As Short
        Dim ans As Short
        Const PrefixTextBoxConcDens_ As String = "_txtConcDens_"
        Index = CType(eventSender.name.substring(PrefixTextBoxConcDens_.Length, eventSender.name.Length - PrefixTextBoxConcDens_.Length), Int32)
        On Error GoTo ErrorHandler
        If Len(txtConcDens(Index).Text) > 0 Then
            ' CShort raises an error for text that is not a number or is outside the Short range,
            ' which sends control to ErrorHandler before the range check; decimal text such as
            ' 2400.6 is rounded to 2401.
            ConcDens(Index) = CShort(txtConcDens(Index).Text)
            ' The accepted range is 1800 to 2500 inclusive: 2400 passes, while 1750 or 2600 is
            ' rejected, the box is blanked and Cancel keeps the focus in it.
            If ConcDens(Index) > 2500 Or ConcDens(Index) < 1800 Then
                msg = MsgBox("Concrete density must be between 1800 and 2500", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtConcDens(Index).Text = ""
                Cancel = True
                ' blank out all other concrete densities
                If Index = 1 And NoConcDensChange = 0 Then
                    For i = 2 To NoofSpans
                        txtConcDens(i).Text = ""
                    Next i
                End If
            Else
                ' Once span 1 has been filled before and there is more than one span, a change
                ' from the text captured on Enter prompts the user to copy span 1 to the rest.
                If (NoConcDensChange = 1 And Index = 1) And NoofSpans > 1 Then

                    If OldValue <> txtConcDens(Index).Text Then
                        ' kcsChanged is set to 1 whenever span 1 differs from OldValue here,
                        ' whatever the answer to the prompt.
                        kcsChanged = 1
                        ans = MsgBox("Do you want all concrete densities to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        ForceMouseUp()
                        If ans = MsgBoxResult.Yes Then
                            For i = 2 To NoofSpans
                                txtConcDens(i).Text = txtConcDens(1).Text
                            Next i
                        End If

                    End If
                Else
                    ' First valid entry in span 1: setting the flag sends later edits through the
                    ' prompt above instead of treating them as the initial entry.
                    If Index = 1 And Len(txtConcDens(Index).Text) > 0 Then
                        NoConcDensChange = 1
                    End If
                End If
            End If
        End If
        GoTo PROC_EXIT
ErrorHandler:
        ' An error whose text matches the cancel message ends quietly. Any other error is shown
        ' with a notice and SaveProject is called, and the routine then leaves with Cancel as it
        ' was.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            GoTo PROC_EXIT
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            GoTo PROC_EXIT
        End If
PROC_EXIT:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Runs on every keystroke and on each Text assignment made in code, including the ones this
    ''' handler makes. It parses the box into FmwkDefLimit and keeps span 1's first value in step
    ''' across the spans.
    ''' </summary>
    Private Sub txtFmwkDefLimit_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFmwkDefLimit_9.TextChanged, _txtFmwkDefLimit_8.TextChanged, _txtFmwkDefLimit_7.TextChanged, _txtFmwkDefLimit_6.TextChanged, _txtFmwkDefLimit_5.TextChanged, _txtFmwkDefLimit_4.TextChanged, _txtFmwkDefLimit_3.TextChanged, _txtFmwkDefLimit_2.TextChanged, _txtFmwkDefLimit_10.TextChanged, _txtFmwkDefLimit_1.TextChanged
        Dim Index As Short
        Dim i As Short
        Const PrefixTextBoxFmwkDefLimit_ As String = "_txtFmwkDefLimit_"

        ' Does nothing until InitializeFormworkInput is true, so filling the boxes while the form
        ' is being set up triggers no checks or copying.
        If Not InitializeFormworkInput Then Exit Sub
        Index = CType(eventSender.name.Substring(PrefixTextBoxFmwkDefLimit_.Length, eventSender.name.Length - PrefixTextBoxFmwkDefLimit_.Length), Int32)
        On Error GoTo ErrorHandler
        If Len(txtFmwkDefLimit(Index).Text) > 0 Then
            ' A lone minus sign is tested before IsNumeric so that a leading minus gets its own
            ' message; the text is cleared and focus returned to the box.
            If txtFmwkDefLimit(Index).Text = "-" Then
                msg = MsgBox("Value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                ' Clearing the text re-enters this handler with an empty box, which takes the
                ' final Else branch and stores 0 in FmwkDefLimit for this span.
                txtFmwkDefLimit(Index).Text = ""
                FmwkInputChanged = True
                txtFmwkDefLimit(Index).Focus()
                ' blank out all other deflection limits
                If Index = 1 And NoRibDefLimitChange = 0 Then
                    FmwkInputChanged = True
                    For i = 2 To NoofSpans
                        txtFmwkDefLimit(i).Text = ""
                    Next i
                End If
            ElseIf Not IsNumeric(txtFmwkDefLimit(Index).Text) Then
                msg = MsgBox("Value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtFmwkDefLimit(Index).Text = ""
                FmwkInputChanged = True
                txtFmwkDefLimit(Index).Focus()
                ' blank out all other deflection limits
                If Index = 1 And NoRibDefLimitChange = 0 Then
                    For i = 2 To NoofSpans
                        txtFmwkDefLimit(i).Text = ""
                    Next i
                End If
            Else
                ' When MoveProps is set, any difference between the stored limit and the new text
                ' clears MoveProps, resets NoofBlocks to 0 and flags the input as changed.
                If MoveProps Then
                    If FmwkDefLimit(Index) <> txtFmwkDefLimit(Index).Text Then
                        MoveProps = False
                        If Not MoveProps Then
                            NoofBlocks = 0
                            FmwkInputChanged = True
                        End If
                    End If
                End If
                ' The comparison is made on the whole-number value, so changing 250 to 300 sets
                ' FmwkInputChanged while 250 to 250.4 does not; text too large for a Short goes to
                ' ErrorHandler.
                If FmwkDefLimit(Index) <> CShort(txtFmwkDefLimit(Index).Text) Then FmwkInputChanged = True
                FmwkDefLimit(Index) = txtFmwkDefLimit(Index).Text
                ' Stored values from 0 to 1000 are kept. For example, 1500 is rejected and the box
                ' is cleared, and the re-entered call then resets this span's stored value to 0.
                If FmwkDefLimit(Index) >= 0 And FmwkDefLimit(Index) <= 1000 Then
                    ' The first entry in span 1 of a new project (ExistingProjectFmwk 0) copies
                    ' the value to spans 2 to NoofSpans and then sets the flag, so the copy
                    ' happens once. Each assignment re-enters this handler for span i, which
                    ' copies nothing further because its index is not 1.
                    If Index = 1 And NoRibDefLimitChange = 0 And ExistingProjectFmwk = 0 Then
                        FmwkInputChanged = True
                        For i = 2 To NoofSpans
                            FmwkDefLimit(i) = txtFmwkDefLimit(1).Text
                            txtFmwkDefLimit(i).Text = txtFmwkDefLimit(1).Text
                        Next i
                        NoRibDefLimitChange = 1
                    End If
                Else
                    msg = MsgBox("Value must be between 1 and 1000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtFmwkDefLimit(Index).Text = ""
                    FmwkInputChanged = True
                    txtFmwkDefLimit(Index).Focus()
                    ' blank out all other deflection limits
                    If Index = 1 And NoRibDefLimitChange = 0 Then
                        For i = 2 To NoofSpans
                            txtFmwkDefLimit(i).Text = ""
                        Next i
                    End If
                End If
            End If
        Else
            ' An empty box stores 0. While span 1 has never been filled, clearing it also clears
            ' the other spans, and each of them re-enters here and stores 0.
            FmwkDefLimit(Index) = 0
            If Index = 1 And NoRibDefLimitChange = 0 Then
                FmwkInputChanged = True
                For i = 2 To NoofSpans
                    txtFmwkDefLimit(i).Text = ""
                Next i
            End If
        End If
        ' Any pending change, from this row or from the span input, hides CompositeInput and
        ' colours the FmwkCalc control.
        If FmwkInputChanged Or SpanInputChanged Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = System.Drawing.Color.Cornsilk
        End If
        Exit Sub
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Captures OldValue in the same way as the density boxes. The variable is shared, so the last
    ''' non-empty box entered in either row sets it.
    ''' </summary>
    Private Sub txtFmwkDefLimit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFmwkDefLimit_9.Enter, _txtFmwkDefLimit_8.Enter, _txtFmwkDefLimit_7.Enter, _txtFmwkDefLimit_6.Enter, _txtFmwkDefLimit_5.Enter, _txtFmwkDefLimit_4.Enter, _txtFmwkDefLimit_3.Enter, _txtFmwkDefLimit_2.Enter, _txtFmwkDefLimit_10.Enter, _txtFmwkDefLimit_1.Enter
        Dim Index As Short
        Const PrefixTextBoxFmwkDefLimit_ As String = "_txtFmwkDefLimit_"
        Index = CType(eventSender.name.substring(PrefixTextBoxFmwkDefLimit_.Length, eventSender.name.Length - PrefixTextBoxFmwkDefLimit_.Length), Int32)
        If Len(txtFmwkDefLimit(Index).Text) > 0 Then
            OldValue = txtFmwkDefLimit(Index).Text
        End If
    End Sub
    ''' <summary>
    ''' Uses the same Enter-to-Tab handling as the density boxes.
    ''' </summary>
    Private Sub txtFmwkDefLimit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtFmwkDefLimit_9.KeyPress, _txtFmwkDefLimit_8.KeyPress, _txtFmwkDefLimit_7.KeyPress, _txtFmwkDefLimit_6.KeyPress, _txtFmwkDefLimit_5.KeyPress, _txtFmwkDefLimit_4.KeyPress, _txtFmwkDefLimit_3.KeyPress, _txtFmwkDefLimit_2.KeyPress, _txtFmwkDefLimit_10.KeyPress, _txtFmwkDefLimit_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short
        Const PrefixTextBoxFmwkDefLimit_ As String = "_txtFmwkDefLimit_"
        Index = CType(eventSender.name.substring(PrefixTextBoxFmwkDefLimit_.Length, eventSender.name.Length - PrefixTextBoxFmwkDefLimit_.Length), Int32)
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtFmwkDefLimit_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFmwkDefLimit_9.Leave, _txtFmwkDefLimit_8.Leave, _txtFmwkDefLimit_7.Leave, _txtFmwkDefLimit_6.Leave, _txtFmwkDefLimit_5.Leave, _txtFmwkDefLimit_4.Leave, _txtFmwkDefLimit_3.Leave, _txtFmwkDefLimit_2.Leave, _txtFmwkDefLimit_10.Leave, _txtFmwkDefLimit_1.Leave
        Dim Index As Short
        Const PrefixTextBoxFmwkDefLimit_ As String = "_txtFmwkDefLimit_"
        Index = CType(eventSender.name.substring(PrefixTextBoxFmwkDefLimit_.Length, eventSender.name.Length - PrefixTextBoxFmwkDefLimit_.Length), Int32)
        ' Unlike the density boxes, only span 1 sets its flag on leaving, and only when it holds
        ' text.
        If Index = 1 And Len(txtFmwkDefLimit(Index).Text) > 0 Then
            NoRibDefLimitChange = 1
        End If
    End Sub

    Private Sub txtFmwkDefLimit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtFmwkDefLimit_9.Validating, _txtFmwkDefLimit_8.Validating, _txtFmwkDefLimit_7.Validating, _txtFmwkDefLimit_6.Validating, _txtFmwkDefLimit_5.Validating, _txtFmwkDefLimit_4.Validating, _txtFmwkDefLimit_3.Validating, _txtFmwkDefLimit_2.Validating, _txtFmwkDefLimit_10.Validating, _txtFmwkDefLimit_1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short
        Dim i As Short
        Dim ans As Short
        Const PrefixTextBoxFmwkDefLimit_ As String = "_txtFmwkDefLimit_"

        If Not InitializeFormworkInput Then Exit Sub
        Index = CType(eventSender.name.substring(PrefixTextBoxFmwkDefLimit_.Length, eventSender.name.Length - PrefixTextBoxFmwkDefLimit_.Length), Int32)
        On Error GoTo ErrorHandler
        If Len(txtFmwkDefLimit(Index).Text) > 0 Then
            ' Checks the number already stored by TextChanged instead of parsing the text again,
            ' so it depends on TextChanged having run for the current text. A stored 0, which
            ' typing allows, is rejected here with Cancel, as is anything above 1000.
            If (FmwkDefLimit(Index) <= 0 Or FmwkDefLimit(Index) > 1000) Then
                msg = MsgBox("Value must be between 1 and 1000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtFmwkDefLimit(Index).Text = ""
                Cancel = True
            Else
                ' With span 1 filled before and several spans, a change from OldValue asks whether
                ' to copy span 1's text to every other span; each copy passes through TextChanged,
                ' which stores the value for that span.
                If (NoRibDefLimitChange = 1 And Index = 1) And NoofSpans > 1 Then

                    If OldValue <> txtFmwkDefLimit(Index).Text Then

                        ans = MsgBox("Do you want all deflection limits to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        ForceMouseUp()
                        If ans = MsgBoxResult.Yes Then
                            For i = 2 To NoofSpans
                                txtFmwkDefLimit(i).Text = txtFmwkDefLimit(1).Text
                            Next i
                        End If
                    End If
                Else
                    ' Records the first valid entry in span 1 so that later edits go through the
                    ' prompt above.
                    If Index = 1 And Len(txtFmwkDefLimit(Index).Text) > 0 Then
                        NoRibDefLimitChange = 1
                    End If
                End If
            End If
        End If
        GoTo PROC_EXIT
ErrorHandler:
        ' Error handling matches the density Validating handler: a cancel message exits quietly,
        ' and anything else is shown before the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            GoTo PROC_EXIT
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            GoTo PROC_EXIT
        End If
PROC_EXIT:
        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Follows the same flow as the deflection limit TextChanged, applied to MaxFmwkDef with the
    ''' NoRibMaxDefChange flag, but the value is parsed as Single and limited to 0 to 100.
    ''' </summary>
    Private Sub txtMaxDef_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtMaxDef_9.TextChanged, _txtMaxDef_8.TextChanged, _txtMaxDef_7.TextChanged, _txtMaxDef_6.TextChanged, _txtMaxDef_5.TextChanged, _txtMaxDef_4.TextChanged, _txtMaxDef_3.TextChanged, _txtMaxDef_2.TextChanged, _txtMaxDef_10.TextChanged, _txtMaxDef_1.TextChanged
        Dim Index As Short
        Dim i As Short
        Const PrefixTextBoxMaxDef_ As String = "_txtMaxDef_"

        If Not InitializeFormworkInput Then Exit Sub
        Index = CType(eventSender.name.substring(PrefixTextBoxMaxDef_.Length, eventSender.name.Length - PrefixTextBoxMaxDef_.Length), Int32)
        On Error GoTo ErrorHandler
        If Len(txtMaxDef(Index).Text) > 0 Then
            ' A lone minus sign gets its own message, and clearing the box re-enters this handler,
            ' which stores 0 for the span.
            If txtMaxDef(Index).Text = "-" Then
                msg = MsgBox("Value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtMaxDef(Index).Text = ""
                FmwkInputChanged = True
                txtMaxDef(Index).Focus()
                ' blank out all other deflection limits
                If Index = 1 And NoRibMaxDefChange = 0 Then
                    FmwkInputChanged = True
                    For i = 2 To NoofSpans
                        txtMaxDef(i).Text = ""
                    Next i
                End If
            ElseIf Not IsNumeric(txtMaxDef(Index).Text) Then
                msg = MsgBox("Value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtMaxDef(Index).Text = ""
                FmwkInputChanged = True
                txtMaxDef(Index).Focus()
                ' blank out all other deflection limits
                If Index = 1 And NoRibMaxDefChange = 0 Then
                    FmwkInputChanged = True
                    For i = 2 To NoofSpans
                        txtMaxDef(i).Text = ""
                    Next i
                End If
            Else
                ' A difference between the stored maximum and the new text clears MoveProps and
                ' resets NoofBlocks to 0, as for deflection limits.
                If MoveProps Then
                    If MaxFmwkDef(Index) <> txtMaxDef(Index).Text Then
                        MoveProps = False
                        If Not MoveProps Then
                            NoofBlocks = 0
                            FmwkInputChanged = True
                        End If
                    End If
                End If
                ' CSng keeps decimals, so changing 12.5 to 12.75 counts as a change, unlike the
                ' whole-number comparison used for deflection limits.
                If MaxFmwkDef(Index) <> CSng(txtMaxDef(Index).Text) Then FmwkInputChanged = True
                MaxFmwkDef(Index) = txtMaxDef(Index).Text
                ' The range is 0 to 100 inclusive: 25 is kept, while 120 is rejected, the box is
                ' cleared and the span's stored value drops to 0 on re-entry.
                If MaxFmwkDef(Index) >= 0 And MaxFmwkDef(Index) <= 100 Then
                    ' Copies span 1's first entry to the other spans in a new project, then sets
                    ' NoRibMaxDefChange so the copy is not repeated; the re-entered calls for
                    ' spans 2 onward do not copy.
                    If Index = 1 And NoRibMaxDefChange = 0 And ExistingProjectFmwk = 0 Then
                        FmwkInputChanged = True
                        For i = 2 To NoofSpans
                            MaxFmwkDef(i) = txtMaxDef(1).Text
                            txtMaxDef(i).Text = txtMaxDef(1).Text
                        Next i
                        NoRibMaxDefChange = 1
                    End If
                Else
                    msg = MsgBox("Value must be between 1 and 100", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtMaxDef(Index).Text = ""
                    FmwkInputChanged = True
                    txtMaxDef(Index).Focus()
                    ' blank out all other deflection limits
                    If Index = 1 And NoRibMaxDefChange = 0 Then
                        FmwkInputChanged = True
                        For i = 2 To NoofSpans
                            txtMaxDef(i).Text = ""
                        Next i
                    End If
                End If
            End If
        Else
            ' Empty text stores 0 for this span. While span 1 has never been filled, clearing it
            ' also empties the other spans.
            MaxFmwkDef(Index) = 0
            If Index = 1 And NoRibMaxDefChange = 0 Then
                FmwkInputChanged = True
                For i = 2 To NoofSpans
                    txtMaxDef(i).Text = ""
                Next i
            End If
        End If
        ' Hides CompositeInput and colours FmwkCalc when anything is flagged as changed.
        If FmwkInputChanged Or SpanInputChanged Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = System.Drawing.Color.Cornsilk
        End If
        Exit Sub
ErrorHandler:
        ' An error with the cancel message exits quietly; any other error is shown and the project
        ' is saved before leaving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            Exit Sub
        End If
    End Sub
End Class
