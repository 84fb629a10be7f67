' Handles the top deflection reinforcement area and centre text boxes on the reinforcement input
' form, plus the buttons for going back to the composite input screen and for help. Each box
' handler takes its box number from the control name's suffix and uses it to index the
' txtTopDefReoArea or txtTopDefReoCentre arrays. TextChanged parses each centre entry into
' SpanInputCheck.TopDefReoCentre. While NoTopDefReoCentreChange is 0, it also copies box 1 into
' boxes 2 to NoofSpans. Once Leave sets that flag to 1, Validating asks before copying a changed
' box 1, comparing against OldValue. Errors go to a shared handler that shows the message and
' saves the project.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Partial Public Class ReoInput
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs when an area box loses focus. It adds a leading zero to entries that start with a
    ''' point, so ".5" becomes "0.5". Once box 1 holds text, it sets NoTopDefReoAreaChange to 1, so
    ''' later changes to box 1 go through the question in Validating.
    ''' </summary>
    Private Sub txttopdefReoArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtTopDefReoArea_1.Leave, _txtTopDefReoArea_2.Leave, _txtTopDefReoArea_3.Leave, _txtTopDefReoArea_4.Leave, _
        _txtTopDefReoArea_5.Leave, _txtTopDefReoArea_6.Leave, _txtTopDefReoArea_7.Leave, _txtTopDefReoArea_8.Leave, _
        _txtTopDefReoArea_9.Leave, _txtTopDefReoArea_10.Leave
        ' The prefix "_txtTopDefReoArea_" is 18 characters long. For "_txtTopDefReoArea_10",
        ' Substring(18, 2) gives "10", so Index is 10. This line comes before On Error, so a name
        ' that does not parse raises outside the local handler.
        Dim Index As Short = CShort(eventSender.name.Substring("_txtTopDefReoArea_".Length, eventSender.name.length - "_txtTopDefReoArea_".Length))
        On Error GoTo ErrGoTo
        If VB.Left(txtTopDefReoArea(Index).Text, 1) = "." Then txtTopDefReoArea(Index).Text = "0" & txtTopDefReoArea((Index)).Text

        If Index = 1 And Len(txtTopDefReoArea(Index).Text) > 0 Then NoTopDefReoAreaChange = 1
        Exit Sub
' If the error message is the cancel text, the handler returns quietly. Any other error is shown,
' followed by a notice and a project save, and the event then ends without rethrowing. The other
' handlers in this form follow the same pattern.
ErrGoTo:
        If ErrorToString(Err().Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err().Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        FileManagement.SaveProject()
    End Sub

    Private Sub txttopdefReoArea_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _
        _txtTopDefReoArea_1.Validating, _txtTopDefReoArea_2.Validating, _txtTopDefReoArea_3.Validating, _txtTopDefReoArea_4.Validating, _
        _txtTopDefReoArea_5.Validating, _txtTopDefReoArea_6.Validating, _txtTopDefReoArea_7.Validating, _txtTopDefReoArea_8.Validating, _
        _txtTopDefReoArea_9.Validating, _txtTopDefReoArea_10.Validating
        ' Cancel is read here and written back unchanged at EventExitSub, so this handler never
        ' keeps focus in the box.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = CShort(eventSender.name.Substring("_txtTopDefReoArea_".Length, eventSender.name.length - "_txtTopDefReoArea_".Length))
        Dim Answer As Short
        Dim t As Short
        On Error GoTo ErrGoTo
        If Len(txtTopDefReoArea(Index).Text) > 0 Then
            ' The question is asked only for box 1, only after box 1 has been left with text, and
            ' only when there is more than one span. With a single span there is nothing to copy.
            If NoTopDefReoAreaChange = 1 And Index = 1 And SpanInputCheck.NoofSpans > 1 Then
                ' OldValue is shared with the centre box handlers. The user is asked only when the
                ' current text differs from the last recorded value.
                If OldValue <> txtTopDefReoArea(Index).Text Then
                    Answer = MsgBox("Do you want all areas of top deflection reinforcement to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    If Answer = MsgBoxResult.Yes Then
                        ' Only the Text of boxes 2 to NoofSpans is set here. Any parsing of those
                        ' boxes happens in their own handlers.
                        For t = 2 To SpanInputCheck.NoofSpans
                            txtTopDefReoArea(t).Text = txtTopDefReoArea(1).Text
                        Next t
                    End If
                End If
            End If
        End If
        GoTo EventExitSub
ErrGoTo:
        If ErrorToString(Err().Number) = "Cancel was selected." Then GoTo EventExitSub
        MsgBox(ErrorToString(Err().Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        FileManagement.SaveProject()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Runs on every change, including changes made in code. Clearing or copying a box therefore
    ''' re-enters this handler for that box. Empty text stores 0. A lone "-" or non-numeric text is
    ''' rejected. Numeric text is stored, then range-checked according to its length.
    ''' </summary>
    Private Sub txttopdefreocentre_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtTopDefReoCentre_1.TextChanged, _txtTopDefReoCentre_2.TextChanged, _txtTopDefReoCentre_3.TextChanged, _txtTopDefReoCentre_4.TextChanged, _
        _txtTopDefReoCentre_5.TextChanged, _txtTopDefReoCentre_6.TextChanged, _txtTopDefReoCentre_7.TextChanged, _txtTopDefReoCentre_8.TextChanged, _
        _txtTopDefReoCentre_9.TextChanged, _txtTopDefReoCentre_10.TextChanged
        Dim Index As Short = CShort(eventSender.name.Substring("_txtTopDefReoCentre_".Length, eventSender.name.length - "_txtTopDefReoCentre_".Length))
        Dim t As Short
        On Error GoTo ErrGoTo
        If Len(txtTopDefReoCentre(Index).Text) > 0 Then
            ' A lone minus sign gets its own message, because the sign is a common first
            ' keystroke.
            If txtTopDefReoCentre(Index).Text = "-" Then
                SpanInputCheck.msg = MsgBox("Effective depth must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                ' Clearing the box re-fires this handler with empty text, which sets the stored
                ' value for this box to 0.
                txtTopDefReoCentre(Index).Text = ""
                txtTopDefReoCentre(Index).Focus()
                ' While NoTopDefReoCentreChange is 0, box 1 still drives the other spans, so
                ' rejecting box 1 clears boxes 2 onward as well.
                If Index = 1 And NoTopDefReoCentreChange = 0 Then
                    Dim FORVar2 As Short = SpanInputCheck.NoofSpans
                    For t = 2 To FORVar2
                        txtTopDefReoCentre(t).Text = ""
                    Next t
                End If
            ElseIf Not IsNumeric(txtTopDefReoCentre(Index).Text) And txtTopDefReoCentre(Index).Text <> "." Then
                SpanInputCheck.msg = MsgBox("Effective depth must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtTopDefReoCentre(Index).Text = ""
                txtTopDefReoCentre(Index).Focus()
                If Index = 1 And NoTopDefReoCentreChange = 0 Then
                    Dim FORVar As Short = SpanInputCheck.NoofSpans
                    For t = 2 To FORVar
                        txtTopDefReoCentre(t).Text = ""
                    Next t
                End If
            Else
                ' Single-character entries such as "5" are stored here without any range check at
                ' this point.
                If txtTopDefReoCentre(Index).Text <> "." Then SpanInputCheck.TopDefReoCentre(Index) = CSng(txtTopDefReoCentre(Index).Text)
                ' Entries of three or more characters are checked against 20 to 60. For example,
                ' "35.5" gives 35.5 and is accepted, and copied to the other spans if box 1 still
                ' drives them. "100" is rejected and cleared.
                If Len(txtTopDefReoCentre(Index).Text) > 2 Then
                    If txtTopDefReoCentre(Index).Text <> "." And SpanInputCheck.TopDefReoCentre(Index) >= 20 And SpanInputCheck.TopDefReoCentre(Index) <= 60 Then
                        If Index = 1 And NoTopDefReoCentreChange = 0 And ExistingProjectReo = 0 Then
                            Dim FORVar3 As Short = SpanInputCheck.NoofSpans
                            For t = 2 To FORVar3
                                SpanInputCheck.TopDefReoCentre(t) = CSng(txtTopDefReoCentre(1).Text)
                                txtTopDefReoCentre(t).Text = txtTopDefReoCentre(1).Text
                            Next t
                        End If
                    ElseIf txtTopDefReoCentre(Index).Text <> "." Then
                        SpanInputCheck.msg = MsgBox("Effective depth must be between 20 and 60mm", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtTopDefReoCentre(Index).Text = ""
                        txtTopDefReoCentre(Index).Focus()
                        If Index = 1 And NoTopDefReoCentreChange = 0 Then
                            Dim FORVar4 As Short = SpanInputCheck.NoofSpans
                            For t = 2 To FORVar4
                                txtTopDefReoCentre(t).Text = ""
                            Next t
                        End If
                    End If
                ElseIf Len(txtTopDefReoCentre(Index).Text) = 2 Then
                    If txtTopDefReoCentre(Index).Text <> "." And SpanInputCheck.TopDefReoCentre(Index) >= 20 And SpanInputCheck.TopDefReoCentre(Index) <= 60 Then
                        ' OldValue is updated here only while box 1 still drives the others. This
                        ' lets Validating later see whether the final text differs from this
                        ' two-digit value.
                        If NoTopDefReoCentreChange = 0 Then OldValue = txtTopDefReoCentre(Index).Text
                        If Index = 1 And NoTopDefReoCentreChange = 0 And ExistingProjectReo = 0 Then
                            Dim FORVar5 As Short = SpanInputCheck.NoofSpans
                            For t = 2 To FORVar5
                                SpanInputCheck.TopDefReoCentre(t) = CSng(txtTopDefReoCentre(1).Text)
                                txtTopDefReoCentre(t).Text = txtTopDefReoCentre(1).Text
                            Next t
                        End If
                    ElseIf txtTopDefReoCentre(Index).Text <> "." And SpanInputCheck.TopDefReoCentre(Index) <= 6.0 Then
                        ' Unlike the in-range branch above, OldValue is updated here regardless of
                        ' the flag.
                        OldValue = txtTopDefReoCentre(Index).Text
                        If Index = 1 And NoTopDefReoCentreChange = 0 And ExistingProjectReo = 0 Then
                            Dim FORVar6 As Short = SpanInputCheck.NoofSpans
                            For t = 2 To FORVar6
                                SpanInputCheck.TopDefReoCentre(t) = CSng(txtTopDefReoCentre(1).Text)
                                txtTopDefReoCentre(t).Text = txtTopDefReoCentre(1).Text
                            Next t
                        End If
                    ElseIf txtTopDefReoCentre(Index).Text <> "." Then
                        SpanInputCheck.msg = MsgBox("Effective depth must be between 20 and 60mm", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtTopDefReoCentre(Index).Text = ""
                        txtTopDefReoCentre(Index).Focus()
                        If Index = 1 And NoTopDefReoCentreChange = 0 Then
                            Dim FORVar7 As Short = SpanInputCheck.NoofSpans
                            For t = 2 To FORVar7
                                txtTopDefReoCentre(t).Text = ""
                            Next t
                        End If
                    End If
                End If
            End If
        Else
            ' An empty box counts as zero. While box 1 still drives the others, emptying it
            ' empties and zeroes every span up to NoofSpans.
            SpanInputCheck.TopDefReoCentre(Index) = 0
            If Index = 1 And NoTopDefReoCentreChange = 0 Then
                Dim FORVar8 As Short = SpanInputCheck.NoofSpans
                For t = 2 To FORVar8
                    txtTopDefReoCentre(t).Text = ""
                    SpanInputCheck.TopDefReoCentre(t) = 0
                Next t
            End If
            SpanInputCheck.TopDefReoCentre(Index) = 0
        End If
        Exit Sub
ErrGoTo:
        If ErrorToString(Err().Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err().Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        FileManagement.SaveProject()
    End Sub

    ''' <summary>
    ''' Records the text on entry, so Validating can tell whether box 1 was changed. Entering an
    ''' empty box leaves OldValue as it was.
    ''' </summary>
    Private Sub txttopdefreocentre_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtTopDefReoCentre_1.Enter, _txtTopDefReoCentre_2.Enter, _txtTopDefReoCentre_3.Enter, _txtTopDefReoCentre_4.Enter, _
        _txtTopDefReoCentre_5.Enter, _txtTopDefReoCentre_6.Enter, _txtTopDefReoCentre_7.Enter, _txtTopDefReoCentre_8.Enter, _
        _txtTopDefReoCentre_9.Enter, _txtTopDefReoCentre_10.Enter
        Dim Index As Short = CShort(eventSender.name.Substring("_txtTopDefReoCentre_".Length, eventSender.name.length - "_txtTopDefReoCentre_".Length))
        If Len(txtTopDefReoCentre(Index).Text) > 0 Then OldValue = txtTopDefReoCentre(Index).Text
    End Sub

    ''' <summary>
    ''' Turns the Enter key into a Tab, which moves focus to the next control. The Enter character
    ''' itself is swallowed: KeyChar becomes Chr(0) and Handled is set.
    ''' </summary>
    Private Sub txttopdefreocentre_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
        _txtTopDefReoCentre_1.KeyPress, _txtTopDefReoCentre_2.KeyPress, _txtTopDefReoCentre_3.KeyPress, _txtTopDefReoCentre_4.KeyPress, _
        _txtTopDefReoCentre_5.KeyPress, _txtTopDefReoCentre_6.KeyPress, _txtTopDefReoCentre_7.KeyPress, _txtTopDefReoCentre_8.KeyPress, _
        _txtTopDefReoCentre_9.KeyPress, _txtTopDefReoCentre_10.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = CShort(eventSender.name.Substring("_txtTopDefReoCentre_".Length, eventSender.name.length - "_txtTopDefReoCentre_".Length))
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Once box 1 is left holding text, the flag goes to 1. TextChanged then stops mirroring box 1
    ''' into the other spans, and Validating asks instead.
    ''' </summary>
    Private Sub txttopdefreocentre_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
        _txtTopDefReoCentre_1.Leave, _txtTopDefReoCentre_2.Leave, _txtTopDefReoCentre_3.Leave, _txtTopDefReoCentre_4.Leave, _
        _txtTopDefReoCentre_5.Leave, _txtTopDefReoCentre_6.Leave, _txtTopDefReoCentre_7.Leave, _txtTopDefReoCentre_8.Leave, _
        _txtTopDefReoCentre_9.Leave, _txtTopDefReoCentre_10.Leave
        Dim Index As Short = CShort(eventSender.name.Substring("_txtTopDefReoCentre_".Length, eventSender.name.length - "_txtTopDefReoCentre_".Length))
        If Index = 1 And Len(txtTopDefReoCentre(Index).Text) > 0 Then NoTopDefReoCentreChange = 1

    End Sub

    ''' <summary>
    ''' For keyboard focus changes, Windows Forms raises Leave before Validating. So when box 1 is
    ''' first left with text, the flag is already 1 here.
    ''' </summary>
    Private Sub txttopdefreocentre_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _
        _txtTopDefReoCentre_1.Validating, _txtTopDefReoCentre_2.Validating, _txtTopDefReoCentre_3.Validating, _txtTopDefReoCentre_4.Validating, _
        _txtTopDefReoCentre_5.Validating, _txtTopDefReoCentre_6.Validating, _txtTopDefReoCentre_7.Validating, _txtTopDefReoCentre_8.Validating, _
        _txtTopDefReoCentre_9.Validating, _txtTopDefReoCentre_10.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = CShort(eventSender.name.Substring("_txtTopDefReoCentre_".Length, eventSender.name.length - "_txtTopDefReoCentre_".Length))
        Dim t, Answer As Short

        On Error GoTo ErrGoTo
        If Len(txtTopDefReoCentre(Index).Text) > 0 Then
            ' Prepending the zero re-fires TextChanged, which stores the parsed value again before
            ' the range test below reads it.
            If VB.Left(txtTopDefReoCentre(Index).Text, 1) = "." Then txtTopDefReoCentre(Index).Text = "0" & txtTopDefReoCentre(Index).Text

            ' A single character such as "5", or a short entry outside 20 to 60, passes TextChanged,
            ' so it is caught here.
            If Len(txtTopDefReoCentre(Index).Text) < 2 Or SpanInputCheck.TopDefReoCentre(Index) < 20 Or SpanInputCheck.TopDefReoCentre(Index) > 60 Then
                ' The rejected box is cleared, and TextChanged then sets its stored value to 0.
                ' Boxes 2 onward are cleared too while box 1 still drives them.
                SpanInputCheck.msg = MsgBox("Effective depth must be between 20 and 60mm", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                ForceMouseUp()
                txtTopDefReoCentre(Index).Text = ""
                txtTopDefReoCentre(Index).Focus()
                If Index = 1 And NoTopDefReoCentreChange = 0 Then
                    Dim FORVar9 As Short = SpanInputCheck.NoofSpans
                    For t = 2 To FORVar9
                        txtTopDefReoCentre(t).Text = ""
                    Next t
                End If
            ElseIf NoTopDefReoCentreChange = 1 And Index = 1 And SpanInputCheck.NoofSpans > 1 Then
                ' Example: typing "25.5" into box 1 sets OldValue to "25" at two characters.
                ' Leaving then compares "25" with "25.5", and the user is asked whether every span
                ' should change.
                If OldValue <> txtTopDefReoCentre(Index).Text Then
                    Answer = MsgBox("Do you want all depths to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    If Answer = MsgBoxResult.Yes Then
                        Dim FORVar10 As Short = SpanInputCheck.NoofSpans
                        For t = 2 To FORVar10
                            ' Setting Text fires each target box's TextChanged, which parses and
                            ' stores the value. Because t is never 1, no further copying follows.
                            txtTopDefReoCentre(t).Text = txtTopDefReoCentre(1).Text
                        Next t
                    End If
                End If
            ElseIf Index = 1 And Len(txtTopDefReoCentre(Index).Text) > 0 Then
                NoTopDefReoCentreChange = 1
            End If
        End If


        GoTo EventExitSub
ErrGoTo:
        If ErrorToString(Err().Number) = "Cancel was selected." Then GoTo EventExitSub
        MsgBox(ErrorToString(Err().Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        FileManagement.SaveProject()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Moving focus to Button1 takes it away from the current text box, so that box's leave and
    ''' validation handlers run before the input check.
    ''' </summary>
    Private Sub BackToComposite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackToComposite.Click
        On Error GoTo ErrGoTo

        Button1.Focus()
        If Button1.Focused Then
        End If

        ' All these change flags are set to 1 before the check and the form switch.
        toolItemClosed = True
        NoNegReoAreaChange = 1
        NoNegReoStrengthChange = 1
        NoNegReoDuctilityChange = 1
        NoNegReoCentreChange = 1
        NoNegReoEffLHSChange = 1
        NoNegReoEffRHSChange = 1
        NoFERAreaChange = 1
        NoFERStrengthChange = 1
        NoPosReoAreaChange = 1
        NoPosReoStrengthChange = 1
        NoPosReoDuctilityChange = 1
        NoPosReoEffDepthChange = 1
        NoPosReoEffLHSChange = 1
        NoPosReoEffRHSChange = 1
        FntSize = 0
        ' CheckReoInput sets CheckedReo. Only a result of 0 lets the screen switch go ahead.
        ' Otherwise this form stays open.
        SpanInputCheck.CheckReoInput()
        If SpanInputCheck.CheckedReo = 0 Then
            ' Any existing composite form is closed, with its initialise flag cleared, before a
            ' fresh instance is created and stored in Common.
            If Not Common.CompositeInputForm Is Nothing Then
                Common.InitializeCompositeInput = False
                Common.CompositeInputForm.Close()
            End If
            Dim myCompositeInputForm As New CompositeInput()
            Common.CompositeInputForm = myCompositeInputForm
            Common.CompositeInputForm.Show()

            ' An open point load form is closed too, and this form is closed last.
            If Not Common.FormPointLoadForm Is Nothing Then
                Common.InitializeFormPointload = False
                Common.FormPointLoadForm.Close()
            End If
            Close()
        End If
        Exit Sub
ErrGoTo:
        If ErrorToString(Err().Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err().Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        FileManagement.SaveProject()

    End Sub
    ''' <summary>
    ''' The help file name and title are set on SpanInputCheck before the shared HelpForm instance
    ''' is shown, so they are in place when the form opens.
    ''' </summary>
    Private Sub Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help.Click
        SpanInputCheck.ThisHelpFile = "ReoInputHelp.rtf"
        SpanInputCheck.ThisTitle = "Reinforcement input screen help tips"
        My.Forms.HelpForm.Show()
    End Sub

End Class
