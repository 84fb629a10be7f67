' Validates and mirrors per-span entries for two groups of text boxes on this form: deflection
' limits and superimposed dead loads. Each event has one shared handler per group, which reads the
' span index from the sender's name. TextChanged checks the text on every edit, stores the parsed
' value in the matching array and, while the group's No...Change flag is 0, copies a span 1 entry
' to every other span. Enter records the text in the shared OldValue, and Validating compares
' against it, asking before copying span 1 once the flag is 1. The toolbar handler sets every
' change flag, runs the input check and moves on to the ReoInput form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

    'This module contains control array events which handle text boxes in CompositeInput

    Private Sub txtSlabDefLimit_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSlabDefLimit_10.TextChanged, _txtSlabDefLimit_9.TextChanged, _txtSlabDefLimit_8.TextChanged, _txtSlabDefLimit_7.TextChanged, _txtSlabDefLimit_6.TextChanged, _txtSlabDefLimit_5.TextChanged, _txtSlabDefLimit_4.TextChanged, _txtSlabDefLimit_3.TextChanged, _txtSlabDefLimit_2.TextChanged, _txtSlabDefLimit_1.TextChanged
        Dim NamePrefix As String = "_txtSlabDefLimit_"
        ' The span index is the text after the prefix in the control name, so _txtSlabDefLimit_7
        ' gives 7. A control whose name does not end in a number after this prefix cannot be
        ' handled.
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        Dim a, b As Short

		On Error GoTo TextChangeErr
		
		' Non-empty text is checked in order: a lone minus sign, then non-numeric text, then
		' range. Each failure clears the box and returns focus to it. For span 1 while the flag is
		' 0, it also clears spans 2 to NoofSpans.
		If Len(txtSlabDefLimit(Index).Text) > 0 Then
            If txtSlabDefLimit(Index).Text = "-" Then
                msg = MsgBox("Value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSlabDefLimit(Index).Text = ""
                txtSlabDefLimit(Index).Focus()
                If Index = 1 And NoSlabDefLimitChange = 0 Then
                    For b = 2 To NoofSpans
                        txtSlabDefLimit(b).Text = ""
                    Next b
                End If
                Exit Sub
            End If
            If Not IsNumeric(txtSlabDefLimit(Index).Text) Then
                msg = MsgBox("Value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSlabDefLimit(Index).Text = ""
                txtSlabDefLimit(Index).Focus()
                If Index = 1 And NoSlabDefLimitChange = 0 Then
                    For b = 2 To NoofSpans
                        txtSlabDefLimit(b).Text = ""
                    Next b
                End If
                Exit Sub
            End If
            ' This handler accepts 0 to 1000 inclusive while typing. Validating later rejects 0
            ' when the box loses focus.
            SlabDefLimit(Index) = CSng(txtSlabDefLimit(Index).Text)
            If (SlabDefLimit(Index) >= 0) And (SlabDefLimit(Index) <= 1000) Then
                ' The frmPointLine frame is shown only when span 1 also has imposed load, concrete
                ' strength and deflection criterion text.
                If txtImposedLoad(1).Text <> "" And txtConcStrength(1).Text <> "" And txtSlabDefCriterion(1).Text <> "" Then
                    frmPointLine.Visible = True
                Else
                    frmPointLine.Visible = False
                End If
                ' Span 1 fills every other span only while the flag is 0 and ExistingProjectComp
                ' is 0. Validating sets the flag when span 1 is left with a value, and later edits
                ' to span 1 are offered for copying there instead.
                If Index = 1 And NoSlabDefLimitChange = 0 And ExistingProjectComp = 0 Then
                    For a = 2 To NoofSpans
                        SlabDefLimit(a) = CSng(txtSlabDefLimit(1).Text)
                        ' Setting each box's text fires this handler again for that span, which
                        ' reparses and stores the same value. The span 1 fill does not repeat
                        ' because Index is then not 1.
                        txtSlabDefLimit(a).Text = txtSlabDefLimit(1).Text
                    Next a
                End If
            Else
                msg = MsgBox("Value must be between 1 and 1000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSlabDefLimit(Index).Text = ""
                txtSlabDefLimit(Index).Focus()
                If Index = 1 And NoSlabDefLimitChange = 0 Then
                    For b = 2 To NoofSpans
                        txtSlabDefLimit(b).Text = ""
                    Next b
                End If
            End If
        Else
            ' Emptied text stores 0, which Validating treats as out of range. Clearing a box,
            ' whether here, in the failure branches or in Validating, lands in this branch.
            SlabDefLimit(Index) = 0
            If txtSlabDefLimit(Index).Text = "" Then frmPointLine.Visible = False
            If Index = 1 And NoSlabDefLimitChange = 0 Then
                For b = 2 To NoofSpans
                    txtSlabDefLimit(b).Text = ""
                Next b
            End If
        End If
        Exit Sub
TextChangeErr: 
        ' Errors are matched by their message text. The cancel message exits quietly; any other
        ' error is shown and the project is saved through SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub txtSlabDefLimit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSlabDefLimit_10.Enter, _txtSlabDefLimit_9.Enter, _txtSlabDefLimit_8.Enter, _txtSlabDefLimit_7.Enter, _txtSlabDefLimit_6.Enter, _txtSlabDefLimit_5.Enter, _txtSlabDefLimit_4.Enter, _txtSlabDefLimit_3.Enter, _txtSlabDefLimit_2.Enter, _txtSlabDefLimit_1.Enter
        Dim NamePrefix As String = "_txtSlabDefLimit_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        ' OldValue is shared with the dead load boxes and is updated only for non-empty text.
        ' Entering an empty box therefore leaves the last recorded value in place.
        If Len(txtSlabDefLimit(Index).Text) > 0 Then OldValue = txtSlabDefLimit(Index).Text
    End Sub

    Private Sub txtSlabDefLimit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtSlabDefLimit_10.KeyPress, _txtSlabDefLimit_9.KeyPress, _txtSlabDefLimit_8.KeyPress, _txtSlabDefLimit_7.KeyPress, _txtSlabDefLimit_6.KeyPress, _txtSlabDefLimit_5.KeyPress, _txtSlabDefLimit_4.KeyPress, _txtSlabDefLimit_3.KeyPress, _txtSlabDefLimit_2.KeyPress, _txtSlabDefLimit_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtSlabDefLimit_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        ' Enter moves focus to the next control as Tab would. The key is then swallowed by setting
        ' KeyChar to Chr(0) and Handled, so no character reaches the box.
        If KeyAscii = 13 Then SendKeys.Send("{tab}")
        If KeyAscii = 13 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    Private Sub txtSlabDefLimit_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSlabDefLimit_10.Leave, _txtSlabDefLimit_9.Leave, _txtSlabDefLimit_8.Leave, _txtSlabDefLimit_7.Leave, _txtSlabDefLimit_6.Leave, _txtSlabDefLimit_5.Leave, _txtSlabDefLimit_4.Leave, _txtSlabDefLimit_3.Leave, _txtSlabDefLimit_2.Leave, _txtSlabDefLimit_1.Leave
        Dim NamePrefix As String = "_txtSlabDefLimit_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        If Len(txtSlabDefLimit(Index).Text) > 0 Then

        End If
    End Sub

    Private Sub txtSlabDefLimit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtSlabDefLimit_10.Validating, _txtSlabDefLimit_9.Validating, _txtSlabDefLimit_8.Validating, _txtSlabDefLimit_7.Validating, _txtSlabDefLimit_6.Validating, _txtSlabDefLimit_5.Validating, _txtSlabDefLimit_4.Validating, _txtSlabDefLimit_3.Validating, _txtSlabDefLimit_2.Validating, _txtSlabDefLimit_1.Validating
		' Nothing is checked until InitializeCompositeInput is set.
		If Not InitializeCompositeInput Then Exit Sub

        ' Cancel is copied locally and written back at EventExitSub. The error handler also falls
        ' through to EventExitSub.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NamePrefix As String = "_txtSlabDefLimit_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        Dim ButtonPressed As Short
        Dim a As Short

		    On Error GoTo SlabDefLimitValidateErr

		    ' This reads the array value stored by TextChanged, not the text, so an empty box
		    ' holds 0 and fails here. Setting Cancel keeps focus in the box, and clearing the text
		    ' runs TextChanged's empty branch.
		    If (SlabDefLimit(Index) <= 0) Or (SlabDefLimit(Index) > 1000) Then
			    msg = MsgBox("Value must be between 1 and 1000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
			    txtSlabDefLimit(Index).Text = ""
                Cancel = True
                GoTo EventExitSub
		    End If
		
		    ' Once span 1 has been set, a later change to it (compared with OldValue from Enter)
		    ' asks before copying. Yes writes the text into spans 2 onward, whose own TextChanged
		    ' then parses and stores each value without further copying, because the flag is
		    ' already 1.
		    If NoSlabDefLimitChange = 1 And Index = 1 And NoofSpans > 1 Then
			    If OldValue <> txtSlabDefLimit(Index).Text Then
				    ButtonPressed = MsgBox("Do you want all deflection limits to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
				    Call ForceMouseUp()
				    If ButtonPressed = MsgBoxResult.Yes Then
                        For a = 2 To NoofSpans
                            txtSlabDefLimit(a).Text = txtSlabDefLimit(1).Text
                        Next a
				    End If
                End If
            Else
                ' The first time span 1 is left with text, the flag becomes 1, ending the
                ' automatic copying in TextChanged. Leaving any other span leaves the flag
                ' unchanged.
                If Index = 1 And Len(txtSlabDefLimit(Index).Text) > 0 Then NoSlabDefLimitChange = 1
            End If

        GoTo EventExitSub
SlabDefLimitValidateErr: 
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtSuperDeadLoad_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub

        Dim NamePrefix As String = "_txtSuperDeadLoad_"
        ' The span index is taken from the control name, as for the deflection limit boxes, e.g.
        ' _txtSuperDeadLoad_3 gives 3.
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        Dim b, c As Short

        On Error GoTo TextChangeErr

        ' A lone minus sign or non-numeric text clears the box and refocuses it. For span 1 while
        ' the flag is 0, it also clears spans 2 to NoofSpans.
        If Len(txtSuperDeadLoad(Index).Text) > 0 Then
            If txtSuperDeadLoad(Index).Text = "-" Then
                msg = MsgBox("Load must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSuperDeadLoad(Index).Text = ""
                txtSuperDeadLoad(Index).Focus()
                If Index = 1 And NoSuperDeadLoadChange = 0 Then
                    For b = 2 To NoofSpans
                        txtSuperDeadLoad(b).Text = ""
                    Next b
                End If
                Exit Sub
            End If

            ' A lone decimal point passes as partial input. It is not parsed, range-checked or
            ' copied, so the array keeps its earlier value until digits follow.
            If Not IsNumeric(txtSuperDeadLoad(Index).Text) And txtSuperDeadLoad(Index).Text <> "." Then
                msg = MsgBox("Load must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSuperDeadLoad(Index).Text = ""
                txtSuperDeadLoad(Index).Focus()
                If Index = 1 And NoSuperDeadLoadChange = 0 Then
                    For b = 2 To NoofSpans
                        txtSuperDeadLoad(b).Text = ""
                    Next b
                End If
                Exit Sub
            End If

            If txtSuperDeadLoad(Index).Text <> "." Then
                SuperDeadLoad(Index) = CSng(txtSuperDeadLoad(Index).Text)
            End If

            ' Loads from 0 to 50 inclusive are accepted. For example, typing 2.5 in span 1 with
            ' NoSuperDeadLoadChange and ExistingProjectComp both 0 stores 2.5 in every span's
            ' array entry and box.
            If txtSuperDeadLoad(Index).Text <> "." And SuperDeadLoad(Index) >= 0 And SuperDeadLoad(Index) <= 50 Then
                If Index = 1 And NoSuperDeadLoadChange = 0 And ExistingProjectComp = 0 Then
                    For c = 2 To NoofSpans
                        SuperDeadLoad(c) = CSng(txtSuperDeadLoad(1).Text)
                        txtSuperDeadLoad(c).Text = txtSuperDeadLoad(1).Text
                    Next c
                End If
            Else
                If txtSuperDeadLoad(Index).Text <> "." Then
                    msg = MsgBox("Load must be between 0 and 50", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtSuperDeadLoad(Index).Text = ""
                    txtSuperDeadLoad(Index).Focus()
                    If Index = 1 And NoSuperDeadLoadChange = 0 Then
                        For b = 2 To NoofSpans
                            txtSuperDeadLoad(b).Text = ""
                        Next b
                    End If
                End If
            End If
        Else
            ' Empty text stores 0 and, for span 1 while the flag is 0, empties the other spans
            ' too.
            SuperDeadLoad(Index) = 0
            If Index = 1 And NoSuperDeadLoadChange = 0 Then
                For b = 2 To NoofSpans
                    txtSuperDeadLoad(b).Text = ""
                Next b
            End If
        End If
        Exit Sub
TextChangeErr: 
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub txtSuperDeadLoad_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim NamePrefix As String = "_txtSuperDeadLoad_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        If Len(txtSuperDeadLoad(Index).Text) > 0 Then OldValue = txtSuperDeadLoad(Index).Text
    End Sub

    Private Sub txtSuperDeadLoad_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtSuperDeadLoad_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        If KeyAscii = 13 Then SendKeys.Send("{tab}")
        If KeyAscii = 13 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub txtSuperDeadLoad_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If InitializeCompositeInput = False Then Exit Sub
        Dim NamePrefix As String = "_txtSuperDeadLoad_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        ' A leading point gets a zero prefix, e.g. .5 becomes 0.5, which fires TextChanged with a
        ' value it can parse.
        If VB.Left(txtSuperDeadLoad(Index).Text, 1) = "." Then txtSuperDeadLoad(Index).Text = "0" & txtSuperDeadLoad(Index).Text
        If Index = 1 And Len(txtSuperDeadLoad(Index).Text) > 0 Then

        End If
    End Sub

    Private Sub txtSuperDeadLoad_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If InitializeCompositeInput = False Then Exit Sub

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NamePrefix As String = "_txtSuperDeadLoad_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        Dim ButtonPressed As Short
        Dim a As Short

        On Error GoTo SuperDeadValidateErr

        ' No range check is made here; the range is enforced only in TextChanged. The Yes branch
        ' copies span 1's text to the other spans, as for deflection limits.
        If NoSuperDeadLoadChange = 1 And Index = 1 And NoofSpans > 1 Then
            If OldValue <> txtSuperDeadLoad(Index).Text Then
                ButtonPressed = MsgBox("Do you want all superimposed dead load values to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                Call ForceMouseUp()
                If ButtonPressed = MsgBoxResult.Yes Then
                    For a = 2 To NoofSpans
                        txtSuperDeadLoad(a).Text = txtSuperDeadLoad(1).Text
                    Next a
                End If
            End If
        Else
            ' Any other case sets the flag, including leaving a span other than 1 or having a
            ' single span. Automatic copying from span 1 therefore stops once any dead load box is
            ' validated.
            NoSuperDeadLoadChange = 1
        End If

        GoTo EventExitSub
SuperDeadValidateErr: 
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub toolIR_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error GoTo ErrHandler

        ' Moving focus to Button1 lets the box being left run its Validating handler before the
        ' flags change and the input check runs.
        Button1.Focus()

        If Button1.Focused Then
        End If

        toolBarClicked = True
        ' With every change flag at 1, no span 1 edit fills the other spans automatically, and the
        ' Validating handlers ask before copying instead.
        NoSuperDeadLoadChange = 1
        NoImposedLoadChange = 1
        NoConcStrengthChange = 1
        NoCombFacChange = 1
        NoShortTermFacChange = 1
        NoLongTermFacChange = 1
        NokcsChange = 1
        NoImpLdDefLimit2Change = 1
        NoSlabDefCriterionChange = 1
        NoSlabDefLimitChange = 1
        FntSize = 0
        Call CheckCompInput()
        ' The form is left only when CheckCompInput leaves CheckedComp at 0; otherwise the user
        ' stays here.
        If CheckedComp = 0 Then
            Me.Close()
            SpanInformationForm.Visible = False
            SpanInformationForm.SpanInformationFormClosing()
            ' A ReoInput form is created on first use. An existing one is made visible and
            ' ReoInput_Load is called on it again before it is shown.
            If ReoInputForm Is Nothing Then
                Dim tmpForm As ReoInput
                tmpForm = New ReoInput()
                ReoInputForm = tmpForm
                ReoInputForm.Show()
            Else
                ReoInputForm.Visible = True
                ReoInputForm.ReoInput_Load(Me, New System.EventArgs())
            End If
            SpanInformationForm.Visible = False
            SpanInformationForm.SpanInformationFormClosing()
            ReoInputForm.Show()
        End If

        Exit Sub
ErrHandler: 
        ' The cancel message exits quietly; any other error is shown and the project is saved
        ' through SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
End Class
