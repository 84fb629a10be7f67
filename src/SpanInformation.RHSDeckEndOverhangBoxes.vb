' Handles the right-hand deck-end controls on the span form: a Yes/No box for each support index 0
' to 10, and an overhang distance box for each index 1 to 10. The TextChanged handlers normalise
' the typed text and copy it into the form's shared arrays RHSDeckEnd, RHSDeckOverhang,
' LHSDeckOverhang (for the next span) and IntEndSup. They also set SpanInputChanged, MoveProps and
' NoofBlocks so later steps know the input moved. The Enter handlers redraw Picture1 through
' DrawInput only when RHSValid, LHSValid and the No...Change flags allow it and the needed boxes
' are filled; otherwise the overhang box draws only the right-hand end detail. The TextChanged and
' Enter handlers send runtime errors to writerrorlog, which shows the error and calls SaveProject
' unless the error is the cancel message.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The box index comes from the control name suffix, so "_txtRHSDeckEnd_7" gives 7. Text
    ''' starting with y or Y becomes "YES". Text starting with n or N becomes "No" only at interior
    ''' supports; at the first and last support it reverts to "YES". Any other text is cleared.
    ''' Setting Text here raises TextChanged again, so that nested pass sees the normalised text.
    ''' </summary>
    Private Sub txtRHSDeckEnd_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles _txtRHSDeckEnd_10.TextChanged, _txtRHSDeckEnd_9.TextChanged, _txtRHSDeckEnd_8.TextChanged, _txtRHSDeckEnd_7.TextChanged, _txtRHSDeckEnd_6.TextChanged, _txtRHSDeckEnd_5.TextChanged, _txtRHSDeckEnd_4.TextChanged, _txtRHSDeckEnd_3.TextChanged, _txtRHSDeckEnd_2.TextChanged, _txtRHSDeckEnd_1.TextChanged, _txtRHSDeckEnd_0.TextChanged
        Dim prefix As String = "_txtRHSDeckEnd_"
        ' This parse runs before On Error is set, so a name without a numeric suffix raises the
        ' error to the caller instead of reaching writerrorlog.
        Dim index As Short = CInt(eventSender.Name.Substring(prefix.Length, eventSender.Name.Length - prefix.Length))
        On Error GoTo writerrorlog
        'Test to see if length of text field > 0
        If Len(txtRHSDeckEnd(index).Text) >= 1 Then
            SpanInputChanged = True
            If FmwkInputChanged Or SpanInputChanged Then
                ' SpanInputChanged was just set to True, so the composite input panel is hidden on
                ' every non-empty entry.
                CompositeInput.Visible = False
            End If
            If VB.Left(txtRHSDeckEnd(index).Text, 1) = "y" Or VB.Left(txtRHSDeckEnd(index).Text, 1) = "Y" Then
                txtRHSDeckEnd(index).Text = "YES"
            ElseIf VB.Left(txtRHSDeckEnd(index).Text, 1) = "n" Or VB.Left(txtRHSDeckEnd(index).Text, 1) = "N" Then
                ' For example, with NoofSpans = 3, "n" in box 1 or 2 becomes "No", while "n" in
                ' box 0 or 3 shows the message and becomes "YES".
                If index < NoofSpans And index > 0 Then
                    txtRHSDeckEnd(index).Text = "No"
                Else
                    msg = MsgBox("Deck must end at first and last support", vbOKOnly, "Obsatra JalroLia® Slab Designer™") 'Ignore input
                    txtRHSDeckEnd(index).Text = "YES"
                End If
            Else
                msg = MsgBox("Input must be Yes or No", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                txtRHSDeckEnd(index).Text = ""
            End If
        End If
        ' Index 0 only gets its text normalised and never reaches these array updates. After
        ' normalisation the non-YES branch here means "No".
        If Len(txtRHSDeckEnd(index).Text) > 0 And index > 0 Then
            If txtRHSDeckEnd(index).Text = "yes" Or txtRHSDeckEnd(index).Text = "Yes" Or txtRHSDeckEnd(index).Text = "YES" Then
                ' SpanInputChanged is raised only when the stored flag actually flips to 1, not
                ' when "YES" is re-entered.
                If RHSDeckEnd(index) <> 1 Then
                    SpanInputChanged = True
                End If
                ' A change of deck-end state discards the moved-prop layout by clearing MoveProps
                ' and resetting NoofBlocks to 0.
                If RHSDeckEnd(index) <> 1 And MoveProps = True Then
                    MoveProps = False
                    NoofBlocks = 0
                End If
                RHSDeckEnd(index) = 1
                ' When support box index + 1 reads exactly "0", the overhang box is hidden and
                ' RHSDeckOverhang keeps its old value. At interior supports the overhang is stored
                ' negative: a typed 15 at index 1 of 3 spans becomes -15. At the last support
                ' (index = NoofSpans) the sign is kept.
                If txtSupportWidth(index + 1).Text = "0" Then
                    txtRHSDeckOverhang(index).Visible = False
                Else
                    txtRHSDeckOverhang(index).Visible = True
                    If Len(txtRHSDeckOverhang(index).Text) > 0 Then
                        RHSDeckOverhang(index) = txtRHSDeckOverhang(index).Text
                        If index < NoofSpans And RHSDeckOverhang(index) > 0 Then RHSDeckOverhang(index) = RHSDeckOverhang(index) * -1
                    ElseIf Len(txtRHSDeckOverhang(index).Text) = 0 Then
                        ' A visible but empty overhang marks the right side invalid and clears the
                        ' preview, which stops the Enter handlers from calling DrawInput.
                        RHSValid = False
                        Picture1.Image = Nothing
                    End If
                End If
                ' The next span's left-hand overhang meets this support, so its box is shown and
                ' its value stored negative, for example 10 becomes -10. This only happens when a
                ' next span exists.
                If index + 1 <= NoofSpans Then
                    txtLHSDeckOverhang(index + 1).Visible = True
                    If Len(txtLHSDeckOverhang(index + 1).Text) > 0 Then
                        LHSDeckOverhang(index + 1) = txtLHSDeckOverhang(index + 1).Text
                        If LHSDeckOverhang(index + 1) > 0 Then LHSDeckOverhang(index + 1) = LHSDeckOverhang(index + 1) * -1
                    ElseIf Len(txtLHSDeckOverhang(index + 1).Text) = 0 Then
                        LHSValid = False
                        Picture1.Image = Nothing
                    End If
                End If
                ' In this one steel configuration, the support between spans index and index + 1
                ' is flagged in IntEndSup when the two overhangs meeting there total 20 or less.
                ' For example, RHS -8 and LHS -10 give -(-18) = 18, so IntEndSup(index + 1)
                ' becomes 1, provided SupportWidth at index and index + 2 are both non-zero.
                If FrameType = "Steel" And NoofSpans > 1 And RibAttach = 0 And IntEndContinuity = 1 And ProvProp = 0 And PropSpacing = 3 Then
                    If index < NoofSpans Then
                        If -(LHSDeckOverhang(index + 1) + RHSDeckOverhang(index)) <= 20 And SupportWidth(index) > 0 And SupportWidth(index + 2) > 0 Then
                            IntEndSup(index + 1) = 1
                        End If
                    End If
                End If
            Else
                ' Removing a deck end zeroes and hides both overhangs meeting at this support and
                ' clears any IntEndSup flag on the support after it.
                If RHSDeckEnd(index) = 1 Then
                    SpanInputChanged = True
                End If
                If RHSDeckEnd(index) <> 0 And MoveProps = True Then
                    MoveProps = False
                    NoofBlocks = 0
                End If
                RHSDeckEnd(index) = 0
                txtRHSDeckOverhang(index).Visible = False
                RHSDeckOverhang(index) = 0
                If index + 1 <= NoofSpans Then
                    txtLHSDeckOverhang(index + 1).Visible = False
                    LHSDeckOverhang(index + 1) = 0
                End If
                If IntEndSup(index + 1) = 1 Then
                    IntEndSup(index + 1) = 0
                End If
            End If
        End If
        ' An emptied box, including one cleared after invalid input, resets the stored flag for
        ' every index, including 0.
        If Len(txtRHSDeckEnd(index).Text) = 0 Then
            If RHSDeckEnd(index) = 1 Then SpanInputChanged = True
            RHSDeckEnd(index) = 0
        End If
        Exit Sub
        '
writerrorlog:
        ' The cancel error is matched by its exact message text and ends the handler quietly; any
        ' other error is shown and the project is saved.
        If Err.Description = "Cancel was selected." Then
            'do nothing
            Exit Sub 'exit sub if user cancels save
        Else
            MsgBox(Err.Description)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' Focusing a deck-end box before a span count exists shows a message and returns focus to
    ''' txtNoofSpans, except while PrintSpanInfo is non-zero.
    ''' </summary>
    Private Sub txtRHSDeckEnd_Enter(eventSender As Object, eventArgs As EventArgs) Handles _txtRHSDeckEnd_10.Enter, _txtRHSDeckEnd_9.Enter, _txtRHSDeckEnd_8.Enter, _txtRHSDeckEnd_7.Enter, _txtRHSDeckEnd_6.Enter, _txtRHSDeckEnd_5.Enter, _txtRHSDeckEnd_4.Enter, _txtRHSDeckEnd_3.Enter, _txtRHSDeckEnd_2.Enter, _txtRHSDeckEnd_1.Enter, _txtRHSDeckEnd_0.Enter
        Dim prefix As String = "_txtRHSDeckEnd_"
        Dim index As Short = CInt(eventSender.Name.Substring(prefix.Length, eventSender.Name.Length - prefix.Length))
        On Error GoTo writerrorlog
        If txtNoofSpans.Text = "" Then
            msg = MsgBox("No of spans must be entered first", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
            If PrintSpanInfo = 0 Then
                txtNoofSpans.Focus()
            End If
        Else
            ' DrawInput needs both sides valid and the span length, slab depth and support width
            ' flags all equal to 1. When band beam boxes are shown, every span from 1 to NoofSpans
            ' must also have band beam depth and right overhang text. When NoBandBeamDepthChange
            ' is 0, left overhang text is required as well, and a failed check clears the preview.
            If LHSValid = True And RHSValid = True And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
                If txtBandBeamDepth(1).Visible = True Then
                    If NoBandBeamDepthChange = 1 Then
                        Dim b As Boolean = True
                        ' Only text length is tested, not visibility, so a hidden empty overhang
                        ' box still blocks DrawInput.
                        For i As Integer = 1 To NoofSpans
                            If Len(txtBandBeamDepth(i).Text) = 0 Then
                                b = False
                            End If
                            If Len(txtRHSDeckOverhang(i).Text) = 0 Then
                                b = False
                            End If
                        Next i
                        If b = True Then
                            DrawInput()
                        End If
                    ElseIf NoBandBeamDepthChange = 0 Then
                        Dim b As Boolean = True
                        For i As Integer = 1 To NoofSpans
                            If Len(txtBandBeamDepth(i).Text) = 0 Then
                                b = False
                            End If
                            If Len(txtRHSDeckOverhang(i).Text) = 0 Then
                                b = False
                            End If
                            If Len(txtLHSDeckOverhang(i).Text) = 0 Then
                                b = False
                            End If
                        Next i
                        If b = True Then
                            DrawInput()
                        Else
                            Picture1.Image = Nothing
                        End If
                    End If
                Else
                    DrawInput()
                End If
            Else
                'Nothing
            End If
        End If
        Exit Sub
        '
writerrorlog:
        If Err.Description = "Cancel was selected." Then
            'do nothing
            Exit Sub 'exit sub if user cancels save
        Else
            MsgBox(Err.Description)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' Enter (code 13) is turned into a Tab so focus moves on. The key is then replaced by Chr(0)
    ''' and marked Handled so no character reaches the box.
    ''' </summary>
    Private Sub txtRHSDeckEnd_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles _txtRHSDeckEnd_10.KeyPress, _txtRHSDeckEnd_9.KeyPress, _txtRHSDeckEnd_8.KeyPress, _txtRHSDeckEnd_7.KeyPress, _txtRHSDeckEnd_6.KeyPress, _txtRHSDeckEnd_5.KeyPress, _txtRHSDeckEnd_4.KeyPress, _txtRHSDeckEnd_3.KeyPress, _txtRHSDeckEnd_2.KeyPress, _txtRHSDeckEnd_1.KeyPress, _txtRHSDeckEnd_0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim prefix As String = "_txtRHSDeckEnd_"
        Dim index As Short = CInt(eventSender.Name.Substring(prefix.Length, eventSender.Name.Length - prefix.Length))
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
    ''' RHSValid is set True first and set False only at the end, if a visible box is left empty.
    ''' Numeric text is stored in RHSDeckOverhang and ThisRHSDeckOH. A lone "-" is accepted
    ''' unchanged so a negative number can be typed one character at a time.
    ''' </summary>
    Private Sub txtRHSDeckOverhang_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles _txtRHSDeckOverhang_10.TextChanged, _txtRHSDeckOverhang_9.TextChanged, _txtRHSDeckOverhang_8.TextChanged, _txtRHSDeckOverhang_7.TextChanged, _txtRHSDeckOverhang_6.TextChanged, _txtRHSDeckOverhang_5.TextChanged, _txtRHSDeckOverhang_4.TextChanged, _txtRHSDeckOverhang_3.TextChanged, _txtRHSDeckOverhang_2.TextChanged, _txtRHSDeckOverhang_1.TextChanged
        Dim prefix As String = "_txtRHSDeckOverhang_"
        Dim index As Short = CInt(eventSender.Name.Substring(prefix.Length, eventSender.Name.Length - prefix.Length))
        On Error GoTo writerrorlog
        RHSValid = True 'Sets RHS as valid
        ' Hidden or empty boxes do not validate. Their stored value is zeroed unless PrintSpanInfo
        ' is non-zero, and the empty-text check further down zeroes it regardless.
        If Len(txtRHSDeckOverhang(index).Text) > 0 And txtRHSDeckOverhang(index).Visible = True Then
            SpanInputChanged = True
            If FmwkInputChanged Or SpanInputChanged Then
                CompositeInput.Visible = False
            End If
            If IsNumeric(txtRHSDeckOverhang(index).Text) = True Then
                ' With Option Strict Off, the text is compared with the stored number. Any
                ' difference while props are moved resets MoveProps and NoofBlocks.
                If MoveProps = True Then
                    If txtRHSDeckOverhang(index).Text <> RHSDeckOverhang(index) Then
                        MoveProps = False
                        If MoveProps = False Then NoofBlocks = 0
                    End If
                End If
                RHSDeckOverhang(index) = txtRHSDeckOverhang(index).Text
                ConfigureToolbar(False)
                ' ThisRHSDeckOH keeps the value as typed, because it is assigned before the sign
                ' flip below.
                ThisRHSDeckOH(index) = txtRHSDeckOverhang(index).Text
                RHSValid = True
                ' For example, 25 typed at index 1 of 3 spans is stored as -25, while at index 3
                ' it stays 25.
                If index < NoofSpans And RHSDeckOverhang(index) > 0 Then RHSDeckOverhang(index) = RHSDeckOverhang(index) * -1
                If index < NoofSpans And RHSDeckOverhang(index) > 0 Then
                    msg = MsgBox("Distance must be negative", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                    txtRHSDeckOverhang(index).Text = ""
                    RHSDeckOverhang(index) = 0
                End If
            Else
                If txtRHSDeckOverhang(index).Text <> "-" Then
                    msg = MsgBox("Distance must be a number", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
                    txtRHSDeckOverhang(index).Text = ""
                End If
            End If
        Else
            If PrintSpanInfo = 0 Then
                RHSDeckOverhang(index) = 0
            End If
        End If
        If Len(txtRHSDeckOverhang(index).Text) = 0 Then
            RHSDeckOverhang(index) = 0
        End If
        ' A visible empty box invalidates the right side, clears the preview and redraws only the
        ' end detail: DrawEndRight at the last support, DrawIntRight elsewhere.
        If Len(txtRHSDeckOverhang(index).Text) = 0 And txtRHSDeckOverhang(index).Visible = True Then
            RHSValid = False 'Sets RHS as invalid
            Picture1.Image = Nothing
            If index = NoofSpans Then
                DrawEndRight()
            Else
                DrawIntRight()
            End If
        End If
        Exit Sub
        '
writerrorlog:
        If Err.Description = "Cancel was selected." Then
            'do nothing
            Exit Sub 'exit sub if user cancels save
        Else
            MsgBox(Err.Description)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same span-count check and DrawInput conditions as the deck-end Enter handler. An
    ''' empty box, or failed validity flags, draw the right-hand end detail instead of doing
    ''' nothing.
    ''' </summary>
    Private Sub txtRHSDeckOverhang_Enter(eventSender As Object, eventArgs As EventArgs) Handles _txtRHSDeckOverhang_10.Enter, _txtRHSDeckOverhang_9.Enter, _txtRHSDeckOverhang_8.Enter, _txtRHSDeckOverhang_7.Enter, _txtRHSDeckOverhang_6.Enter, _txtRHSDeckOverhang_5.Enter, _txtRHSDeckOverhang_4.Enter, _txtRHSDeckOverhang_3.Enter, _txtRHSDeckOverhang_2.Enter, _txtRHSDeckOverhang_1.Enter
        Dim prefix As String = "_txtRHSDeckOverhang_"
        Dim index As Short = CInt(eventSender.Name.Substring(prefix.Length, eventSender.Name.Length - prefix.Length))
        On Error GoTo writerrorlog
        If txtNoofSpans.Text = "" Then
            msg = MsgBox("No of spans must be entered first", vbOKOnly, "Obsatra JalroLia® Slab Designer™")
            If PrintSpanInfo = 0 Then
                txtNoofSpans.Focus()
            End If
        Else
            If Len(txtRHSDeckOverhang(index).Text) = 0 Then
                If index = NoofSpans Then
                    DrawEndRight()
                Else
                    DrawIntRight()
                End If
            Else
                If LHSValid = True And RHSValid = True And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
                    If txtBandBeamDepth(1).Visible = True Then
                        If NoBandBeamDepthChange = 1 Then
                            Dim b As Boolean = True
                            For i As Integer = 1 To NoofSpans
                                If Len(txtBandBeamDepth(i).Text) = 0 Then
                                    b = False
                                End If
                                If Len(txtRHSDeckOverhang(i).Text) = 0 Then
                                    b = False
                                End If
                            Next i
                            If b = True Then
                                DrawInput()
                            End If
                        ElseIf NoBandBeamDepthChange = 0 Then
                            Dim b As Boolean = True
                            For i As Integer = 1 To NoofSpans
                                If Len(txtBandBeamDepth(i).Text) = 0 Then
                                    b = False
                                End If
                                If Len(txtRHSDeckOverhang(i).Text) = 0 Then
                                    b = False
                                End If
                                If Len(txtLHSDeckOverhang(i).Text) = 0 Then
                                    b = False
                                End If
                            Next i
                            If b = True Then
                                DrawInput()
                            Else
                                Picture1.Image = Nothing
                            End If
                        End If
                    Else
                        DrawInput()
                    End If
                Else
                    If index = NoofSpans Then
                        DrawEndRight()
                    Else
                        DrawIntRight()
                    End If
                End If
            End If
        End If
        ' OldOverhang records the value as it stands when focus arrives. Non-numeric text such as
        ' a lone "-" makes CDbl raise an error, which goes to writerrorlog.
        If Len(txtRHSDeckOverhang(index).Text) > 0 Then
            OldOverhang = CDbl(txtRHSDeckOverhang(index).Text)
        End If
        Exit Sub
        '
writerrorlog:
        If Err.Description = "Cancel was selected." Then
            'do nothing
            Exit Sub 'exit sub if user cancels save
        Else
            MsgBox(Err.Description)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    ''' <summary>
    ''' Same Enter-to-Tab handling as the deck-end boxes.
    ''' </summary>
    Private Sub txtRHSDeckOverhang_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles _txtRHSDeckOverhang_10.KeyPress, _txtRHSDeckOverhang_9.KeyPress, _txtRHSDeckOverhang_8.KeyPress, _txtRHSDeckOverhang_7.KeyPress, _txtRHSDeckOverhang_6.KeyPress, _txtRHSDeckOverhang_5.KeyPress, _txtRHSDeckOverhang_4.KeyPress, _txtRHSDeckOverhang_3.KeyPress, _txtRHSDeckOverhang_2.KeyPress, _txtRHSDeckOverhang_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim prefix As String = "_txtRHSDeckOverhang_"
        Dim index As Short = CInt(eventSender.Name.Substring(prefix.Length, eventSender.Name.Length - prefix.Length))
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRHSDeckOverhang_Leave(eventSender As Object, eventArgs As EventArgs) Handles _txtRHSDeckOverhang_10.Leave, _txtRHSDeckOverhang_9.Leave, _txtRHSDeckOverhang_8.Leave, _txtRHSDeckOverhang_7.Leave, _txtRHSDeckOverhang_6.Leave, _txtRHSDeckOverhang_5.Leave, _txtRHSDeckOverhang_4.Leave, _txtRHSDeckOverhang_3.Leave, _txtRHSDeckOverhang_2.Leave, _txtRHSDeckOverhang_1.Leave
        Dim prefix As String = "_txtRHSDeckOverhang_"
        Dim Index As Short = CInt(eventSender.Name.Substring(prefix.Length, eventSender.Name.Length - prefix.Length))
        If Index + 1 <= NoofSpans Then
        End If
    End Sub
End Class
