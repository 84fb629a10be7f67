' Event handlers for the per-span reinforcement text boxes on the reinforcement input form:
' negative reinforcement strength (spans 2 to 10), and positive reinforcement ductility and area
' (spans 1 to 10). Each handler finds its span by stripping the control-name prefix from the
' sender's name, then reads and writes the form-level arrays NegReoStrength, PosReoDuctility and
' PosReoArea. Enter handlers record the box text in the shared OldValue, and TextChanged and
' Validating handlers check input and may pass the lowest span's value on to later spans. The
' NoNegReoStrengthChange, NoPosReoDuctilityChange and NoPosReoAreaChange flags decide whether that
' happens silently, after a Yes/No prompt, or not at all.
#Region "Imports Directives"
Imports VB = Microsoft.VisualBasic

#End Region

Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "Event Procedures"

#Region "Input Events"


    ''' <summary>
    ''' Checks a negative reinforcement strength when its box loses focus. The text must convert to
    ''' a whole number from 300 to 550; e.g. 250 is rejected, the box is cleared and Cancel keeps
    ''' focus there. Span 2 is the lead box: while NoNegReoStrengthChange is 0, rejecting it also
    ''' blanks spans 3 to NoofSpans, and accepting it sets the flag to 1. After that, a changed
    ''' span-2 value brings up a prompt to copy it to the later spans.
    ''' </summary>
    Private Sub txtNegReoStrength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtNegReoStrength_10.Validating, _txtNegReoStrength_9.Validating, _txtNegReoStrength_8.Validating, _txtNegReoStrength_7.Validating, _txtNegReoStrength_6.Validating, _txtNegReoStrength_5.Validating, _txtNegReoStrength_4.Validating, _txtNegReoStrength_3.Validating, _txtNegReoStrength_2.Validating
        ' Cancel is held in a local and written back at EventExit, so both the normal path and the
        ' error path end by setting eventArgs.Cancel.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ControlName As String = "_txtNegReoStrength_"
        ' The span number is the text after the 19-character prefix, e.g. "_txtNegReoStrength_10"
        ' gives "10" and Index 10.
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))
        On Error GoTo ErrHandler

        If Len(txtNegReoStrength(Index).Text) > 0 Then
            ' Text that is not a number makes CShort raise an error, which goes to ErrHandler
            ' rather than to the range message.
            NegReoStrength(Index) = CShort(txtNegReoStrength(Index).Text)
            If NegReoStrength(Index) > 550 Or NegReoStrength(Index) < 300 Then
                msg = CStr(MsgBox("Strength must be between 300 and 550", 0, "Obsatra JalroLia® Slab Designer™"))
                txtNegReoStrength(Index).Text = ""
                Cancel = True
                'Following code blanks all the spans below
                If Index = 2 And NoNegReoStrengthChange = 0 Then
                    Dim I As Short
                    For I = 3 To NoofSpans
                        txtNegReoStrength(I).Text = ""
                    Next
                End If
            Else
                ' The prompt only appears once span 2 has already been accepted and there are at
                ' least three spans, so at least one span can be copied to.
                If NoNegReoStrengthChange = 1 And Index = 2 And NoofSpans > 2 Then
                    If OldValue <> txtNegReoStrength(Index).Text Then
                        Dim MsgBoxResult As Short
                        MsgBoxResult = CShort(MsgBox("Do you want all negative reo strengths to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™"))
                        ForceMouseUp()
                        If MsgBoxResult = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                            Dim Ct1 As Short
                            For Ct1 = 3 To NoofSpans
                                ' Only the box text is copied here; NegReoStrength for those spans
                                ' is not updated by this loop.
                                txtNegReoStrength(Ct1).Text = txtNegReoStrength(2).Text
                            Next
                        End If
                    End If
                Else
                    If Index = 2 And Len(txtNegReoStrength(Index).Text) > 0 Then
                        NoNegReoStrengthChange = 1
                    End If
                End If
            End If
        End If
        GoTo EventExit
ErrHandler:
        ' An error whose text reads "Cancel was selected." leaves quietly. Any other error shows
        ' its text and a contact notice, then saves the project before Cancel is written back.
        If ErrorToString(Err.Number) = "Cancel was selected." Then GoTo EventExit
        VB.MsgBox(ErrorToString(Err.Number))
        VB.MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
EventExit:

        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' Stores non-empty text in OldValue, one value shared by all the boxes on this form, so it
    ''' reflects whichever box was entered last. An empty box leaves it unchanged.
    ''' </summary>
    Private Sub txtPosReoDuctility_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoDuctility_10.Enter, _txtPosReoDuctility_9.Enter, _txtPosReoDuctility_8.Enter, _txtPosReoDuctility_7.Enter, _txtPosReoDuctility_6.Enter, _txtPosReoDuctility_5.Enter, _txtPosReoDuctility_4.Enter, _txtPosReoDuctility_3.Enter, _txtPosReoDuctility_2.Enter, _txtPosReoDuctility_1.Enter
        Dim ControlName As String = "_txtPosReoDuctility_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))

        If Len(txtPosReoDuctility(Index).Text) > 0 Then OldValue = txtPosReoDuctility(Index).Text

    End Sub

    Private Sub txtPosReoDuctility_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtPosReoDuctility_10.KeyPress, _txtPosReoDuctility_9.KeyPress, _txtPosReoDuctility_8.KeyPress, _txtPosReoDuctility_7.KeyPress, _txtPosReoDuctility_6.KeyPress, _txtPosReoDuctility_5.KeyPress, _txtPosReoDuctility_4.KeyPress, _txtPosReoDuctility_3.KeyPress, _txtPosReoDuctility_2.KeyPress, _txtPosReoDuctility_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim ControlName As String = "_txtPosReoDuctility_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))

        ' The Enter key (character 13) is turned into a Tab keystroke to move to the next box. The
        ' original key is swallowed by clearing it and marking the event handled.
        If KeyAscii = 13 Then System.Windows.Forms.SendKeys.Send("{tab}") : KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Normalises a ductility entry as it is typed, but only under the "AS" design standard. A
    ''' leading l or L becomes "Low" and a leading n or N becomes "Normal", so typing "n" fills in
    ''' the whole word. Anything else is rejected and cleared. While NoPosReoDuctilityChange is 0,
    ''' setting span 1 copies its value to later spans, and the last block stores the box text in
    ''' PosReoDuctility.
    ''' </summary>
    Private Sub txtPosReoDuctility_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoDuctility_10.TextChanged, _txtPosReoDuctility_9.TextChanged, _txtPosReoDuctility_8.TextChanged, _txtPosReoDuctility_7.TextChanged, _txtPosReoDuctility_6.TextChanged, _txtPosReoDuctility_5.TextChanged, _txtPosReoDuctility_4.TextChanged, _txtPosReoDuctility_3.TextChanged, _txtPosReoDuctility_2.TextChanged, _txtPosReoDuctility_1.TextChanged
        Dim ControlName As String = "_txtPosReoDuctility_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))
        Dim I As Short
        On Error GoTo ErrHandler

        If Len(txtPosReoDuctility(Index).Text) >= 1 Then
            If DesignStandard = "AS" Then
                ' Low is only normalised when FireResPeriod is not negative and this span already
                ' has a positive area. Otherwise the typed text stays as it is and, under AS, is
                ' stored unchanged by the block at the end.
                If VB.Left(txtPosReoDuctility(Index).Text, 1) = "l" Or VB.Left(txtPosReoDuctility(Index).Text, 1) = "L" Then
                    If FireResPeriod >= 0 And PosReoArea(Index) > 0 Then
                        ' Assigning "Low" below raises TextChanged again, so the exact-text check
                        ' is met on that nested call at the latest. msgshown limits the warning to
                        ' a single showing.
                        If txtPosReoDuctility(Index).Text = "Low" Then
                            If msgshown = False Then
                                msg = CStr(MsgBox("Ductility class must be Normal to include reinforcement as part of fire emergency reinforcement. Change to Normal if required.", 0, "Obsatra JalroLia® Slab Designer™"))
                                msgshown = True
                            End If
                        End If
                        txtPosReoDuctility(Index).Text = "Low"
                        ' When FormStartReoInput exceeds 1 the flag is set, so span 1 no longer
                        ' passes its value on to the later spans.
                        If FormStartReoInput > 1 Then
                            NoPosReoDuctilityChange = 1
                        End If
                        If NoPosReoDuctilityChange = 0 Then OldValue = txtPosReoDuctility(Index).Text
                        If Index = 1 And NoPosReoDuctilityChange = 0 Then
                            For I = 2 To NoofSpans
                                ' Low is copied only to spans that already have a positive area,
                                ' whereas Normal below is copied to every span.
                                If PosReoArea(I) > 0 Then
                                    PosReoDuctility(I) = txtPosReoDuctility(1).Text
                                    txtPosReoDuctility(I).Text = txtPosReoDuctility(1).Text
                                End If
                            Next
                        End If
                    End If
                Else
                    If VB.Left(txtPosReoDuctility(Index).Text, 1) = "n" Or VB.Left(txtPosReoDuctility(Index).Text, 1) = "N" Then
                        txtPosReoDuctility(Index).Text = "Normal"
                        ' Setting the flag here also needs DesignStandardChange to be 0, and
                        ' copying Normal also needs ExistingProjectReo to be 0.
                        If FormStartReoInput > 1 And DesignStandardChange = 0 Then
                            NoPosReoDuctilityChange = 1
                        End If
                        If NoPosReoDuctilityChange = 0 Then OldValue = txtPosReoDuctility(Index).Text
                        If Index = 1 And NoPosReoDuctilityChange = 0 And ExistingProjectReo = 0 Then
                            For I = 2 To NoofSpans
                                PosReoDuctility(I) = txtPosReoDuctility(1).Text
                                txtPosReoDuctility(I).Text = txtPosReoDuctility(1).Text
                            Next
                        End If
                    Else
                        ' A first letter other than l, L, n or N, e.g. "x", ends here and the box
                        ' is emptied.
                        msg = CStr(MsgBox("Input must be Low or Normal", 0, "Obsatra JalroLia® Slab Designer™"))
                        txtPosReoDuctility(Index).Text = ""
                    End If
                End If
            End If
        Else
            PosReoDuctility(Index) = ""
        End If

        ' Under other design standards, a non-empty box leaves PosReoDuctility as it was; an empty
        ' box always clears it.
        If Len(txtPosReoDuctility(Index).Text) > 0 Then
            If DesignStandard = "AS" Then PosReoDuctility(Index) = txtPosReoDuctility(Index).Text
        Else
            PosReoDuctility(Index) = ""
        End If
        GoTo EventExit
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        VB.MsgBox(ErrorToString(Err.Number))
        VB.MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
EventExit:
    End Sub

    ''' <summary>
    ''' Leaving a box that holds text sets NoPosReoDuctilityChange to 1, so later edits to span 1
    ''' are no longer copied to the other spans.
    ''' </summary>
    Private Sub txtPosReoDuctility_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoDuctility_10.Leave, _txtPosReoDuctility_9.Leave, _txtPosReoDuctility_8.Leave, _txtPosReoDuctility_7.Leave, _txtPosReoDuctility_6.Leave, _txtPosReoDuctility_5.Leave, _txtPosReoDuctility_4.Leave, _txtPosReoDuctility_3.Leave, _txtPosReoDuctility_2.Leave, _txtPosReoDuctility_1.Leave
        Dim ControlName As String = "_txtPosReoDuctility_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))

        If Len(txtPosReoDuctility(Index).Text) > 0 Then NoPosReoDuctilityChange = 1

    End Sub


    ''' <summary>
    ''' Same OldValue capture as the ductility boxes; the area Validating handler compares span 1's
    ''' final text against it.
    ''' </summary>
    Private Sub txtPosReoArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoArea_10.Enter, _txtPosReoArea_9.Enter, _txtPosReoArea_8.Enter, _txtPosReoArea_7.Enter, _txtPosReoArea_6.Enter, _txtPosReoArea_5.Enter, _txtPosReoArea_4.Enter, _txtPosReoArea_3.Enter, _txtPosReoArea_2.Enter, _txtPosReoArea_1.Enter
        Dim ControlName As String = "_txtPosReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))

        If Len(txtPosReoArea(Index).Text) > 0 Then OldValue = txtPosReoArea(Index).Text
    End Sub

    Private Sub txtPosReoArea_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtPosReoArea_10.KeyPress, _txtPosReoArea_9.KeyPress, _txtPosReoArea_8.KeyPress, _txtPosReoArea_7.KeyPress, _txtPosReoArea_6.KeyPress, _txtPosReoArea_5.KeyPress, _txtPosReoArea_4.KeyPress, _txtPosReoArea_3.KeyPress, _txtPosReoArea_2.KeyPress, _txtPosReoArea_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim ControlName As String = "_txtPosReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))

        If KeyAscii = 13 Then System.Windows.Forms.SendKeys.Send("{tab}") : KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtPosReoArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoArea_10.Leave, _txtPosReoArea_9.Leave, _txtPosReoArea_8.Leave, _txtPosReoArea_7.Leave, _txtPosReoArea_6.Leave, _txtPosReoArea_5.Leave, _txtPosReoArea_4.Leave, _txtPosReoArea_3.Leave, _txtPosReoArea_2.Leave, _txtPosReoArea_1.Leave
        Dim ControlName As String = "_txtPosReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))
        On Error GoTo ErrHandler


        ' A leading point gets a zero, e.g. ".5" becomes "0.5". Assigning the text raises
        ' TextChanged, which parses and stores the new value.
        If VB.Left(txtPosReoArea(Index).Text, 1) = "." Then txtPosReoArea(Index).Text = "0" & txtPosReoArea(Index).Text

        'check to see if span 1 pos reinforcement is changed later.
        If Index = 1 And Len(txtPosReoArea(Index).Text) > 0 Then
            ' Setting the flag ends silent copying from span 1, and from then on the Validating
            ' handler asks before copying.
            NoPosReoAreaChange = 1
        End If
        GoTo EventExit
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        VB.MsgBox(ErrorToString(Err.Number))
        VB.MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
EventExit:
    End Sub

    ''' <summary>
    ''' Checks each edit to an area box and stores the parsed value in PosReoArea. A lone "." is let
    ''' through unparsed so a decimal can be typed. A lone "-", text that is not a number, or a
    ''' value outside 0 to 5000 shows a message, clears the box and returns focus to it. Clearing
    ''' raises TextChanged again with empty text, which sets that span's area to 0.
    ''' </summary>
    Private Sub txtPosReoArea_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPosReoArea_10.TextChanged, _txtPosReoArea_9.TextChanged, _txtPosReoArea_8.TextChanged, _txtPosReoArea_7.TextChanged, _txtPosReoArea_6.TextChanged, _txtPosReoArea_5.TextChanged, _txtPosReoArea_4.TextChanged, _txtPosReoArea_3.TextChanged, _txtPosReoArea_2.TextChanged, _txtPosReoArea_1.TextChanged
        Dim ControlName As String = "_txtPosReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))
        Dim I As Short
        On Error GoTo ErrHandler

        If Len(txtPosReoArea(Index).Text) > 0 Then
            If txtPosReoArea(Index).Text = "-" Then
                msg = CStr(MsgBox("Area must be positive", 0, "Obsatra JalroLia® Slab Designer™"))
                txtPosReoArea(Index).Text = ""
                txtPosReoArea(Index).Focus()
                ' While span 1 still leads (flag 0), rejecting it also blanks the later spans.
                ' Each of those clears re-enters this handler and zeros their areas.
                If Index = 1 And NoPosReoAreaChange = 0 Then
                    For I = 2 To NoofSpans
                        txtPosReoArea(I).Text = ""
                    Next
                End If
            Else
                ' IsNumeric accepts "-5", so negative numbers reach the range check below and are
                ' rejected there. For example, "-5" gives -5, and "6000" is rejected the same way.
                If Not IsNumeric(txtPosReoArea(Index).Text) And txtPosReoArea(Index).Text <> "." Then
                    msg = CStr(MsgBox("Area must be a number", 0, "Obsatra JalroLia® Slab Designer™"))
                    txtPosReoArea(Index).Text = ""
                    txtPosReoArea(Index).Focus()
                    If Index = 1 And NoPosReoAreaChange = 0 Then
                        For I = 2 To NoofSpans
                            txtPosReoArea(I).Text = ""
                        Next
                    End If
                Else
                    If txtPosReoArea(Index).Text <> "." Then
                        PosReoArea(Index) = CSng(txtPosReoArea(Index).Text)
                    End If
                    ' Span 1 copies its value to every later span when it still leads and
                    ' ExistingProjectReo is 0. For example, typing "500" into span 1 of a
                    ' four-span slab sets spans 2 to 4 to 500, one keystroke's value at a time.
                    If txtPosReoArea(Index).Text <> "." And PosReoArea(Index) >= 0 And PosReoArea(Index) <= 5000 Then
                        If NoPosReoAreaChange = 0 Then OldValue = txtPosReoArea(Index).Text
                        If Index = 1 And NoPosReoAreaChange = 0 And ExistingProjectReo = 0 Then
                            For I = 2 To NoofSpans
                                PosReoArea(I) = CSng(txtPosReoArea(1).Text)
                                txtPosReoArea(I).Text = txtPosReoArea(1).Text
                            Next
                        End If
                    Else
                        If txtPosReoArea(Index).Text <> "." Then
                            msg = CStr(MsgBox("Area must be between 0 and 5000", 0, "Obsatra JalroLia® Slab Designer™"))
                            txtPosReoArea(Index).Text = ""
                            txtPosReoArea(Index).Focus()
                            If Index = 1 And NoPosReoAreaChange = 0 Then
                                For I = 2 To NoofSpans
                                    txtPosReoArea(I).Text = ""
                                Next
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' An empty box means zero area. If span 1 still leads, the later spans are emptied and
            ' zeroed too.
            PosReoArea(Index) = 0
            If Index = 1 And NoPosReoAreaChange = 0 Then
                For I = 2 To NoofSpans
                    txtPosReoArea(I).Text = ""
                    PosReoArea(I) = 0
                Next
            End If
            PosReoArea(Index) = 0
        End If
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        VB.MsgBox(ErrorToString(Err.Number))
        VB.MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    ''' <summary>
    ''' Runs when an area box loses focus, after its Leave handler, and only acts for span 1 once
    ''' NoPosReoAreaChange is 1. If span 1's text now differs from OldValue, a Yes/No prompt offers
    ''' to copy it to spans 2 to NoofSpans. Cancel itself is never set here; the incoming value is
    ''' only passed back.
    ''' </summary>
    Private Sub txtPosReoArea_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPosReoArea_10.Validating, _txtPosReoArea_9.Validating, _txtPosReoArea_8.Validating, _txtPosReoArea_7.Validating, _txtPosReoArea_6.Validating, _txtPosReoArea_5.Validating, _txtPosReoArea_4.Validating, _txtPosReoArea_3.Validating, _txtPosReoArea_2.Validating, _txtPosReoArea_1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ControlName As String = "_txtPosReoArea_"
        Dim Index As Short = CInt(eventSender.name.substring(ControlName.Length, eventSender.name.length - ControlName.Length))
        On Error GoTo ErrHandler

        If Len(txtPosReoArea(Index).Text) > 0 Then
            'only alerts the user if all the positive reo areas are changed later.
            If NoPosReoAreaChange = 1 And Index = 1 And NoofSpans > 1 Then
                ' OldValue is shared by all boxes and was set on Enter, or by an accepted change
                ' while span 1 still copied. The prompt appears only when the text differs from it.
                If OldValue <> txtPosReoArea(Index).Text Then
                    Dim MsgBoxResult As Short
                    MsgBoxResult = CShort(MsgBox("Do you want all areas of positive reinforcement to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™"))
                    ForceMouseUp()
                    If MsgBoxResult = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                        Dim Ct1 As Short
                        For Ct1 = 2 To NoofSpans
                            ' Each assignment raises that span's TextChanged, which checks the
                            ' copied text and stores it in PosReoArea.
                            txtPosReoArea(Ct1).Text = txtPosReoArea(1).Text
                        Next
                    End If
                End If
            End If
        End If
        GoTo EventExit
ErrHandler:
        ' As in the other handlers, the error path still reaches EventExit, so eventArgs.Cancel is
        ' written back.
        If ErrorToString(Err.Number) = "Cancel was selected." Then GoTo EventExit
        VB.MsgBox(ErrorToString(Err.Number))
        VB.MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
EventExit:

        eventArgs.Cancel = Cancel
    End Sub
#End Region

#End Region

End Class
