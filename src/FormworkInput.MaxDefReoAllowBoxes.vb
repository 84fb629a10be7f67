' Event handlers for three groups of ten per-span text boxes on the formwork input form: maximum
' deflection, reo allowance and stacked material. Each handler works out its span number from the
' sender's control name, then reads or writes form-level state that all the handlers share:
' OldValue (captured on Enter), the per-span arrays ReoAllow and StackdMat, and the one-shot flags
' NoRibMaxDefChange, NoReoAllowChange and NoStackMatChange. Those flags decide whether span 1's
' value is copied to spans 2..NoofSpans automatically on first entry or only after a Yes/No
' prompt. TextChanged handlers parse and range-check each keystroke, store the value and set
' FmwkInputChanged, which hides CompositeInput and recolours FmwkCalc. Runtime errors are shown
' and followed by SaveProject unless the error text is "Cancel was selected.".
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports PowerPacks = Microsoft.VisualBasic.PowerPacks
Partial Public Class FormworkInput
	Inherits System.Windows.Forms.Form

    Private Sub txtMaxDef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtMaxDef_1.Enter, _txtMaxDef_2.Enter, _txtMaxDef_3.Enter, _txtMaxDef_4.Enter, _txtMaxDef_5.Enter, _txtMaxDef_6.Enter, _txtMaxDef_7.Enter, _txtMaxDef_8.Enter, _txtMaxDef_9.Enter, _txtMaxDef_10.Enter
        Dim Prefix As String = "_txtMaxDef_"
        ' The span number is whatever follows the 11-character prefix in the control name, so
        ' "_txtMaxDef_10" yields "10" and Index 10; a control named without that prefix would make
        ' Substring or CInt throw.
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        If Len(txtMaxDef(Index).Text) > 0 Then
            OldValue = CShort(txtMaxDef(Index).Text)
        Else
            OldValue = 0
        End If
    End Sub


    ''' <summary>
    ''' Turns the Enter key into a Tab so the user moves to the next box instead of typing a
    ''' carriage return; every other key passes through unchanged.
    ''' </summary>
    Private Sub txtMaxDef_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtMaxDef_1.KeyPress, _txtMaxDef_2.KeyPress, _txtMaxDef_3.KeyPress, _txtMaxDef_4.KeyPress, _txtMaxDef_5.KeyPress, _txtMaxDef_6.KeyPress, _txtMaxDef_7.KeyPress, _txtMaxDef_8.KeyPress, _txtMaxDef_9.KeyPress, _txtMaxDef_10.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Prefix As String = "_txtMaxDef_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        ' 13 is the carriage return produced by Enter; zeroing KeyAscii marks the key as consumed.
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Handled stops the box from receiving the Chr(0) written back just above.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub


    Private Sub txtMaxDef_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtMaxDef_1.Leave, _txtMaxDef_2.Leave, _txtMaxDef_3.Leave, _txtMaxDef_4.Leave, _txtMaxDef_5.Leave, _txtMaxDef_6.Leave, _txtMaxDef_7.Leave, _txtMaxDef_8.Leave, _txtMaxDef_9.Leave, _txtMaxDef_10.Leave
        Dim Prefix As String = "_txtMaxDef_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        If Len(txtMaxDef(Index).Text) > 0 Then
        End If
    End Sub


    ''' <summary>
    ''' Runs when focus leaves a deflection box. It enforces the 1..100 range and, for span 1 after
    ''' its first entry, offers to copy the new value to every other span.
    ''' </summary>
    Private Sub txtMaxDef_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtMaxDef_1.Validating, _txtMaxDef_2.Validating, _txtMaxDef_3.Validating, _txtMaxDef_4.Validating, _txtMaxDef_5.Validating, _txtMaxDef_6.Validating, _txtMaxDef_7.Validating, _txtMaxDef_8.Validating, _txtMaxDef_9.Validating, _txtMaxDef_10.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' While InitializeFormworkInput is False the handler returns before Cancel is written
        ' back, so eventArgs.Cancel keeps its incoming value.
        If Not InitializeFormworkInput Then Return
        Dim Prefix As String = "_txtMaxDef_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        On Error GoTo errhand
        ' The range test reads the stored MaxFmwkDef entry for this span, not the box text. A
        ' stored 0 or 150 clears the box and sets Cancel, which keeps focus in the box.
        If MaxFmwkDef(Index) <= 0 Or MaxFmwkDef(Index) > 100 Then
            msg = MsgBox("Value must be between 1 and 100", , "Obsatra JalroLia® Slab Designer™")
            txtMaxDef(Index).Text = ""
            Cancel = True
            GoTo ProgramExit
        End If
        ' The prompt needs all three: span 1's flag already set by an earlier entry, span 1 being
        ' edited, and more than one span.
        If NoRibMaxDefChange = 1 And Index = 1 And NoofSpans > 1 Then
            ' With Option Strict Off, the numeric OldValue is compared with the text by
            ' conversion, so OldValue 20 and text "20" count as equal and no prompt appears.
            If Not OldValue = txtMaxDef(Index).Text Then
                Dim Copy2Span As Short = MsgBox("Do you want all maximum deflections to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                ForceMouseUp()
                If Copy2Span = MsgBoxResult.Yes Then
                    Dim Span As Short
                    For Span = 2 To NoofSpans
                        txtMaxDef(Span).Text = txtMaxDef(1).Text
                    Next Span
                End If
            End If
        Else
            ' The first non-empty entry in span 1 only sets the flag; the copy prompt starts with
            ' the next change.
            If Index = 1 And Len(txtMaxDef(Index).Text) > 0 Then NoRibMaxDefChange = 1
        End If
        GoTo ProgramExit
errhand:
        ' The "Cancel was selected." error is ignored silently; any other error is shown, followed
        ' by a save of the project. Both paths then fall through to ProgramExit.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
ProgramExit:
        ' Cancel is written back on every path past the initialisation check, including after an
        ' error.
        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' Runs on every keystroke in a reo allowance box. Clearing a box from inside this handler
    ''' raises TextChanged again with empty text, so the Else branch below then stores 0 for that
    ''' span.
    ''' </summary>
    Private Sub txtReoAllow_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtReoAllow_1.TextChanged, _txtReoAllow_2.TextChanged, _txtReoAllow_3.TextChanged, _txtReoAllow_4.TextChanged, _txtReoAllow_5.TextChanged, _txtReoAllow_6.TextChanged, _txtReoAllow_7.TextChanged, _txtReoAllow_8.TextChanged, _txtReoAllow_9.TextChanged, _txtReoAllow_10.TextChanged
        Dim Prefix As String = "_txtReoAllow_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        On Error GoTo errhand
        If Len(txtReoAllow(Index).Text) > 0 Then
            ' A lone "-" is what the user has typed when starting a negative number. It is
            ' rejected here because IsNumeric("-") is False and would give the less specific
            ' message; "-5" instead reaches the 0..300 check.
            If txtReoAllow(Index).Text = "-" Then
                msg = MsgBox("Value must be positive", , "Obsatra JalroLia® Slab Designer™")
                txtReoAllow(Index).Text = ""
                FmwkInputChanged = True
                txtReoAllow(Index).Focus()
                If Index = 1 And NoReoAllowChange = 0 Then
                    FmwkInputChanged = True
                    Dim Span As Short
                    For Span = 2 To NoofSpans
                        txtReoAllow(Span).Text = ""
                    Next
                End If
                GoTo ProgramExit
            End If
            ' While span 1's flag is still 0, an invalid entry in span 1 also clears spans
            ' 2..NoofSpans, which were filled from it.
            If Not IsNumeric(txtReoAllow(Index).Text) Then
                msg = MsgBox("Value must be a number", , "Obsatra JalroLia® Slab Designer™")
                txtReoAllow(Index).Text = ""
                FmwkInputChanged = True
                txtReoAllow(Index).Focus()
                If Index = 1 And NoReoAllowChange = 0 Then
                    FmwkInputChanged = True
                    Dim Span As Short
                    For Span = 2 To NoofSpans
                        txtReoAllow(Span).Text = ""
                    Next
                End If
                GoTo ProgramExit
            End If
            ' When MoveProps is set, any change from the stored allowance clears MoveProps and
            ' resets NoofBlocks to 0.
            If MoveProps Then
                If Not CDbl(txtReoAllow(Index).Text) = ReoAllow(Index) Then
                    MoveProps = False
                    If Not MoveProps Then
                        NoofBlocks = 0
                        FmwkInputChanged = True
                    End If
                End If
            End If
            ' CShort rounds any fraction, so "12.7" is stored as 13. Text beyond the Short range,
            ' such as "40000", raises an overflow that goes to errhand.
            If Not ReoAllow(Index) = CShort(txtReoAllow(Index).Text) Then FmwkInputChanged = True
            ReoAllow(Index) = CShort(txtReoAllow(Index).Text)
            ' The out-of-range value has already been stored, but clearing the box raises
            ' TextChanged again and resets the stored value to 0.
            If ReoAllow(Index) >= 0 And ReoAllow(Index) <= 300 Then
            Else
                msg = MsgBox("Value must be between 0 and 300", , "Obsatra JalroLia® Slab Designer™")
                txtReoAllow(Index).Text = ""
                FmwkInputChanged = True
                txtReoAllow(Index).Focus()
                If Index = 1 And NoReoAllowChange = 0 Then
                    FmwkInputChanged = True
                    Dim Span As Short
                    For Span = 2 To NoofSpans
                        txtReoAllow(Span).Text = ""
                    Next
                End If
                Exit Sub
            End If
            ' This is the automatic copy on the first entry in span 1 of a project where
            ' ExistingProjectFmwk is 0. Setting each span's Text raises that span's TextChanged as
            ' well. The flag then switches later span 1 edits to the prompt in Validating.
            If Index = 1 And NoReoAllowChange = 0 And ExistingProjectFmwk = 0 Then
                FmwkInputChanged = True
                Dim Span As Short
                For Span = 2 To NoofSpans
                    ReoAllow(Span) = CShort(txtReoAllow(1).Text)
                    txtReoAllow(Span).Text = txtReoAllow(1).Text
                Next
                NoReoAllowChange = 1
            End If
        Else
            ' An empty box means an allowance of 0, not a missing value.
            ReoAllow(Index) = 0
            If Index = 1 And NoReoAllowChange = 0 Then
                FmwkInputChanged = True
                Dim Span As Short
                For Span = 2 To NoofSpans
                    txtReoAllow(Span).Text = ""
                Next
            End If
        End If
        ' Either change flag hides CompositeInput and highlights FmwkCalc in Cornsilk. Neither
        ' flag is cleared in this file.
        If FmwkInputChanged Or SpanInputChanged Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = System.Drawing.Color.Cornsilk
        End If
        Exit Sub
errhand:
        ' Unlike in the Validating handlers, a cancelled operation exits immediately; other errors
        ' are reported and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
ProgramExit:
    End Sub


    ''' <summary>
    ''' Records the value held on entry so Validating can tell whether span 1 was actually edited.
    ''' An empty box records 0.
    ''' </summary>
    Private Sub txtReoAllow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtReoAllow_1.Enter, _txtReoAllow_2.Enter, _txtReoAllow_3.Enter, _txtReoAllow_4.Enter, _txtReoAllow_5.Enter, _txtReoAllow_6.Enter, _txtReoAllow_7.Enter, _txtReoAllow_8.Enter, _txtReoAllow_9.Enter, _txtReoAllow_10.Enter
        Dim Prefix As String = "_txtReoAllow_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        If Len(txtReoAllow(Index).Text) > 0 Then
            OldValue = CShort(txtReoAllow(Index).Text)
        Else
            OldValue = 0
        End If
    End Sub


    ''' <summary>
    ''' Handles Enter the same way as the deflection boxes: it is sent on as Tab and suppressed.
    ''' </summary>
    Private Sub txtReoAllow_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtReoAllow_1.KeyPress, _txtReoAllow_2.KeyPress, _txtReoAllow_3.KeyPress, _txtReoAllow_4.KeyPress, _txtReoAllow_5.KeyPress, _txtReoAllow_6.KeyPress, _txtReoAllow_7.KeyPress, _txtReoAllow_8.KeyPress, _txtReoAllow_9.KeyPress, _txtReoAllow_10.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Prefix As String = "_txtReoAllow_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub


    ''' <summary>
    ''' Leave is raised before Validating, so leaving any non-empty reo box, not only span 1, sets
    ''' the flag. After that, span 1 edits prompt instead of copying automatically.
    ''' </summary>
    Private Sub txtReoAllow_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtReoAllow_1.Leave, _txtReoAllow_2.Leave, _txtReoAllow_3.Leave, _txtReoAllow_4.Leave, _txtReoAllow_5.Leave, _txtReoAllow_6.Leave, _txtReoAllow_7.Leave, _txtReoAllow_8.Leave, _txtReoAllow_9.Leave, _txtReoAllow_10.Leave
        Dim Prefix As String = "_txtReoAllow_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        If Len(txtReoAllow(Index).Text) > 0 Then
            NoReoAllowChange = 1
        End If
    End Sub
    ''' <summary>
    ''' Only prompts about copying span 1 to the other spans and sets kcsChanged; range checks
    ''' happen in TextChanged, and Cancel is never set to True here.
    ''' </summary>
    Private Sub txtReoAllow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtReoAllow_1.Validating, _txtReoAllow_2.Validating, _txtReoAllow_3.Validating, _txtReoAllow_4.Validating, _txtReoAllow_5.Validating, _txtReoAllow_6.Validating, _txtReoAllow_7.Validating, _txtReoAllow_8.Validating, _txtReoAllow_9.Validating, _txtReoAllow_10.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Prefix As String = "_txtReoAllow_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        On Error GoTo errhand
        If Len(txtReoAllow(Index).Text) > 0 Then
            If NoReoAllowChange = 1 And Index = 1 And NoofSpans > 1 Then
                ' kcsChanged is set as soon as span 1's text differs from OldValue, whether the
                ' user then answers Yes or No.
                If Not OldValue = txtReoAllow(Index).Text Then
                    kcsChanged = 1
                    Dim Copy2Span As Short = MsgBox("Do you want all reo allowances to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    If Copy2Span = MsgBoxResult.Yes Then
                        Dim Span As Short
                        For Span = 2 To NoofSpans
                            txtReoAllow(Span).Text = txtReoAllow(1).Text
                        Next
                    End If
                End If
            Else
                If Index = 1 And Len(txtReoAllow(Index).Text) > 0 Then NoReoAllowChange = 1
            End If
        End If
        ' No recolouring is done here; CompositeInput is hidden only while a change flag is set.
        If FmwkInputChanged Or SpanInputChanged Then
            CompositeInput.Visible = False
        End If
        GoTo ProgramExit
errhand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
ProgramExit:
        ' The original Cancel value is returned unchanged, so validation never holds focus in a
        ' reo box.
        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' Like the reo handler, but the value is a Single in 0..10, and a lone "." is accepted as an
    ''' entry still in progress.
    ''' </summary>
    Private Sub txtStackdMat_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtStackdMat_1.TextChanged, _txtStackdMat_2.TextChanged, _txtStackdMat_3.TextChanged, _txtStackdMat_4.TextChanged, _txtStackdMat_5.TextChanged, _txtStackdMat_6.TextChanged, _txtStackdMat_7.TextChanged, _txtStackdMat_8.TextChanged, _txtStackdMat_9.TextChanged, _txtStackdMat_10.TextChanged
        Dim Prefix As String = "_txtStackdMat_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        On Error GoTo errhand
        If Len(txtStackdMat(Index).Text) > 0 Then
            ' A lone "-" gets its own message; "-2" is numeric, reaches the 0..10 check and is
            ' rejected there.
            If txtStackdMat(Index).Text = "-" Then
                msg = MsgBox("Value must be positive", , "Obsatra JalroLia® Slab Designer™")
                txtStackdMat(Index).Text = ""
                FmwkInputChanged = True
                txtStackdMat(Index).Focus()
                If Index = 1 And NoStackMatChange = 0 Then
                    FmwkInputChanged = True
                    Dim Span As Short
                    For Span = 2 To NoofSpans
                        txtStackdMat(Span).Text = ""
                    Next
                End If
                GoTo ProgramExit
            End If
            ' IsNumeric(".") is False, so "." is allowed through here and then skipped by the
            ' conversion below until the user types a digit.
            If Not IsNumeric(txtStackdMat(Index).Text) And Not txtStackdMat(Index).Text = "." Then
                msg = MsgBox("Value must be a number", , "Obsatra JalroLia® Slab Designer™")
                txtStackdMat(Index).Text = ""
                FmwkInputChanged = True
                txtStackdMat(Index).Focus()
                If Index = 1 And NoStackMatChange = 0 Then
                    FmwkInputChanged = True
                    Dim Span As Short
                    For Span = 2 To NoofSpans
                        txtStackdMat(Span).Text = ""
                    Next
                End If
                GoTo ProgramExit
            End If
            ' CSng keeps fractions, so "2.5" is stored as 2.5. With MoveProps set, a changed value
            ' clears MoveProps and resets NoofBlocks, as for the reo boxes.
            If Not txtStackdMat(Index).Text = "." Then
                If MoveProps Then
                    If Not CDbl(txtStackdMat(Index).Text) = StackdMat(Index) Then
                        MoveProps = False
                        If Not MoveProps Then
                            NoofBlocks = 0
                            FmwkInputChanged = True
                        End If
                    End If
                End If
                If Not StackdMat(Index) = CSng(txtStackdMat(Index).Text) Then FmwkInputChanged = True
                StackdMat(Index) = CSng(txtStackdMat(Index).Text)
            End If
            If Not txtStackdMat(Index).Text = "." Then
                ' Values outside 0..10 are stored first, then cleared below. The second
                ' TextChanged run caused by the clearing resets the stored value to 0.
                If StackdMat(Index) >= 0 And StackdMat(Index) <= 10 Then
                    If StackdMat(Index) > 0 Then
                        ' The first positive stacked-material value selects the first entry of
                        ' cmbStackdMat and sets StackdMatPos to 1. Later positive values leave the
                        ' selection alone.
                        If StackdMatPos = 0 Then
                            cmbStackdMat.SelectedIndex = 0
                        End If
                        If StackdMatPos = 0 Then
                            StackdMatPos = 1
                        End If
                    Else
                        Dim Span As Short
                        For Span = 1 To NoofSpans
                        Next
                    End If
                    ' On first entry in span 1 of a project where ExistingProjectFmwk is 0, the
                    ' value is copied into every other span's array entry and box. Then
                    ' NoStackMatChange is set so this happens only once.
                    If Index = 1 And NoStackMatChange = 0 And ExistingProjectFmwk = 0 Then
                        FmwkInputChanged = True
                        Dim Span As Short
                        For Span = 2 To NoofSpans
                            StackdMat(Span) = CSng(txtStackdMat(1).Text)
                            txtStackdMat(Span).Text = txtStackdMat(1).Text
                        Next
                        NoStackMatChange = 1
                    End If
                Else
                    ' While span 1's flag is 0, an out-of-range entry in span 1 also clears the
                    ' copies in spans 2..NoofSpans.
                    msg = MsgBox("Value must be between 0 and 10", , "Obsatra JalroLia® Slab Designer™")
                    txtStackdMat(Index).Text = ""
                    FmwkInputChanged = True
                    txtStackdMat(Index).Focus()
                    If Index = 1 And NoStackMatChange = 0 Then
                        Dim Span As Short
                        For Span = 2 To NoofSpans
                            txtStackdMat(Span).Text = ""
                        Next
                    End If
                    GoTo ProgramExit
                End If
            End If
        Else
            ' An empty box stores 0 stacked material for the span.
            StackdMat(Index) = 0
            If Index = 1 And NoStackMatChange = 0 Then
                FmwkInputChanged = True
                Dim Span As Short
                For Span = 2 To NoofSpans
                    txtStackdMat(Span).Text = ""
                Next
            End If
        End If
        ' Same change signal as the reo boxes: CompositeInput is hidden and FmwkCalc is shown in
        ' Cornsilk.
        If FmwkInputChanged Or SpanInputChanged Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = System.Drawing.Color.Cornsilk
        End If
        Exit Sub
' A cancelled operation exits silently; any other error is reported and the project is saved.
errhand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
ProgramExit:
    End Sub


    Private Sub txtStackdMat_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtStackdMat_1.Enter, _txtStackdMat_2.Enter, _txtStackdMat_3.Enter, _txtStackdMat_4.Enter, _txtStackdMat_5.Enter, _txtStackdMat_6.Enter, _txtStackdMat_7.Enter, _txtStackdMat_8.Enter, _txtStackdMat_9.Enter, _txtStackdMat_10.Enter
        Dim Prefix As String = "_txtStackdMat_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        ' "." is excluded because CShort cannot convert it. OldValue is a whole number: CShort
        ' rounds half to even, so "2.5" is recorded as 2 and "3.5" as 4.
        If Len(txtStackdMat(Index).Text) > 0 And Not txtStackdMat(Index).Text = "." Then
            OldValue = CShort(txtStackdMat(Index).Text)
        Else
            OldValue = 0
        End If
    End Sub

End Class
