' Handles three per-load input columns on the point-load form: line-load width, load
' classification and load length, each with ten boxes numbered 0 to 9 that share one handler per
' event. Each handler takes the box number from the digits after the control name prefix and
' stores into the form arrays LineLoadWidth, LoadClass and LoadLength at that number plus one.
' TextChanged parses and checks the typed value, and the width's Validating checks the load
' against the span system and finds the slab depth under each end of the load. Enter and Leave
' show and hide a helper picture, and KeyPress turns Enter into Tab. Unexpected errors show the
' error text and then call SaveProject.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class FormPointload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every edit of a width box, so partial input such as a lone minus sign must be
    ''' handled here. The value is stored only after the sign, number and total-length checks pass.
    ''' </summary>
    Private Sub txtlineloadwidth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtlineloadwidth_9.TextChanged, _txtlineloadwidth_8.TextChanged, _txtlineloadwidth_7.TextChanged, _txtlineloadwidth_6.TextChanged, _txtlineloadwidth_5.TextChanged, _txtlineloadwidth_4.TextChanged, _txtlineloadwidth_3.TextChanged, _txtlineloadwidth_2.TextChanged, _txtlineloadwidth_1.TextChanged, _txtlineloadwidth_0.TextChanged

        Dim NamePrefix As String = "_txtlineloadwidth_"
        ' The box number is whatever follows the prefix in the control's name, e.g.
        ' "_txtlineloadwidth_3" gives "3", so Index 3 maps to array slot 4.
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        picDraw.Visible = False
        'Uses the line load width input text box in 2nd frame to calculate the linload width
        On Error GoTo ErrHandler
        ' Empty text means no width, and the Else branch sets the slot back to 0.
        If Len(txtlineloadwidth(Index).Text) > 0 Then
            ' A lone "-" is the first keystroke of any negative entry and would fail IsNumeric.
            ' Testing it first gives the "positive" message rather than "number". Clearing the box
            ' fires this handler again with empty text, which zeroes the slot.
            If txtlineloadwidth(Index).Text = "-" Then
                MsgBox("Line load width must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtlineloadwidth(Index).Text = ""
                txtlineloadwidth(Index).Focus()
            ElseIf Not IsNumeric(txtlineloadwidth(Index).Text) Then
                MsgBox("Line load width must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtlineloadwidth(Index).Text = ""
                txtlineloadwidth(Index).Focus()

            Else
                ' TotalLength is a form-level field rebuilt here from SpanLength(1..NoofSpans);
                ' the Validating handler reads and rebuilds it too. With no spans the loop does
                ' not run and TotalLength stays 0, so any positive width is refused.
                TotalLength = 0
                For i As Short = 1 To NoofSpans
                    TotalLength = TotalLength + SpanLength(i)
                Next i

                ' The small tolerance accepts a width exactly equal to the summed spans despite
                ' single-precision rounding, e.g. spans 3.0 and 4.5 allow a width of 7.5.
                If CDbl(txtlineloadwidth(Index).Text) > TotalLength + 0.00001 Then
                    MsgBox("load width must be less than the total length of all spans", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtlineloadwidth(Index).Text = ""
                    txtlineloadwidth(Index).Focus()
                Else

                    ' The arrays are used from slot 1, so box Index writes slot Index + 1.
                    LineLoadWidth(Index + 1) = CSng(txtlineloadwidth(Index).Text)
                    ' Still needed because text such as "-2" passes IsNumeric and the lone-minus
                    ' test. The slot is reset to 0 after the box is cleared.
                    If LineLoadWidth(Index + 1) < 0 Then
                        MsgBox("Line load width must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtlineloadwidth(Index).Text = ""
                        txtlineloadwidth(Index).Focus()
                        LineLoadWidth(Index + 1) = 0
                    Else
                        If LineLoadWidth(Index + 1) > 0 Then
                            ' Only the first box fans its value out. A positive width there is
                            ' copied into every visible box 1 to NoofPointloads - 1 and their
                            ' slots, unless ExistProjectPointLoad is set. E.g. NoofPointloads 3
                            ' fills boxes 1 and 2 and slots 2 and 3.
                            If Index = 0 Then
                                For i As Short = 2 To NoofPointloads
                                    If txtlineloadwidth(i - 1).Visible And Not ExistProjectPointLoad Then
                                        'under special ciircumstances, their may be more lineloadwidth
                                        ' labels than line load width values. This labels arefor the 2nd level.
                                        LineLoadWidth(i) = CSng(txtlineloadwidth(0).Text)
                                        ' Setting the text re-enters this handler for that box
                                        ' with a non-zero Index, so the copy does not cascade
                                        ' further.
                                        txtlineloadwidth(i - 1).Text = txtlineloadwidth(0).Text
                                    End If
                                Next i
                            End If
                        End If
                    End If


                End If
            End If

        Else
            ' Clearing a box removes its width from the load data.
            LineLoadWidth(Index + 1) = 0
        End If
        ' Keeps normal flow from falling into the error block below.
        Exit Sub
ErrHandler:
        ' The error is recognised by comparing its message text, so only that exact wording exits
        ' quietly. Any other error is shown, followed by a request to get advice, and the project
        ' is saved.
        If ErrorToString(VB.Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(VB.Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If


    End Sub

    ''' <summary>
    ''' A click on a width box only hides the drawing, as typing does.
    ''' </summary>
    Private Sub txtlineloadwidth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtlineloadwidth_9.Click, _txtlineloadwidth_8.Click, _txtlineloadwidth_7.Click, _txtlineloadwidth_6.Click, _txtlineloadwidth_5.Click, _txtlineloadwidth_4.Click, _txtlineloadwidth_3.Click, _txtlineloadwidth_2.Click, _txtlineloadwidth_1.Click, _txtlineloadwidth_0.Click
        Dim NamePrefix As String = "_txtlineloadwidth_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        picDraw.Visible = False
    End Sub

    ''' <summary>
    ''' The width helper picture is shown only while a width box has focus; Leave hides it again.
    ''' </summary>
    Private Sub txtlineloadwidth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtlineloadwidth_9.Enter, _txtlineloadwidth_8.Enter, _txtlineloadwidth_7.Enter, _txtlineloadwidth_6.Enter, _txtlineloadwidth_5.Enter, _txtlineloadwidth_4.Enter, _txtlineloadwidth_3.Enter, _txtlineloadwidth_2.Enter, _txtlineloadwidth_1.Enter, _txtlineloadwidth_0.Enter
        Dim NamePrefix As String = "_txtlineloadwidth_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        PicLineWidth.Visible = True
    End Sub

    Private Sub txtlineloadwidth_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtlineloadwidth_9.KeyPress, _txtlineloadwidth_8.KeyPress, _txtlineloadwidth_7.KeyPress, _txtlineloadwidth_6.KeyPress, _txtlineloadwidth_5.KeyPress, _txtlineloadwidth_4.KeyPress, _txtlineloadwidth_3.KeyPress, _txtlineloadwidth_2.KeyPress, _txtlineloadwidth_1.KeyPress, _txtlineloadwidth_0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtlineloadwidth_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        ' Enter (13) is turned into a Tab so focus moves to the next control. KeyAscii is then set
        ' to 0 and marked Handled so the carriage return never reaches the box.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub txtlineloadwidth_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtlineloadwidth_9.Leave, _txtlineloadwidth_8.Leave, _txtlineloadwidth_7.Leave, _txtlineloadwidth_6.Leave, _txtlineloadwidth_5.Leave, _txtlineloadwidth_4.Leave, _txtlineloadwidth_3.Leave, _txtlineloadwidth_2.Leave, _txtlineloadwidth_1.Leave, _txtlineloadwidth_0.Leave
        Dim NamePrefix As String = "_txtlineloadwidth_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        PicLineWidth.Visible = False
    End Sub

    ''' <summary>
    ''' Runs when focus leaves a width box. Cancel is kept in a local and copied back to eventArgs
    ''' at EventExitSub on every path, including the error path.
    ''' </summary>
    Private Sub txtlineloadwidth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtlineloadwidth_9.Validating, _txtlineloadwidth_8.Validating, _txtlineloadwidth_7.Validating, _txtlineloadwidth_6.Validating, _txtlineloadwidth_5.Validating, _txtlineloadwidth_4.Validating, _txtlineloadwidth_3.Validating, _txtlineloadwidth_2.Validating, _txtlineloadwidth_1.Validating, _txtlineloadwidth_0.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NamePrefix As String = "_txtlineloadwidth_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        On Error GoTo ErrHandler
        'check that the loads are within the length
        If Len(txtlineloadwidth(Index).Text) > 0 And txtlineloadwidth(Index).Visible = True Then
            ' The load spans half its width on each side of the x coordinate typed in the matching
            ' box. Val gives 0 for non-numeric text. E.g. x 1.0 and width 3.0 start at -0.5, so
            ' the load is outside.
            If Val(txtxcoordinate(Index).Text) - Val(txtlineloadwidth(Index).Text) / 2 < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtlineloadwidth(Index).Text) / 2 > TotalLength + 0.001 Then
                MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                ' Cancelling keeps focus in the box. Clearing the text also fires TextChanged,
                ' which sets this load's stored width to 0.
                Cancel = True
                txtlineloadwidth(Index).Text = ""
                txtlineloadwidth(Index).Focus()
            ElseIf Val(txtxcoordinate(Index).Text) - Val(txtlineloadwidth(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtxcoordinate(Index).Text) + Val(txtlineloadwidth(Index).Text) / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Then
                MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                Cancel = True
                txtlineloadwidth(Index).Text = ""
                txtlineloadwidth(Index).Focus()
            End If

        End If
        ' Works from the stored xcoordinate and LineLoadWidth arrays rather than the box text.
        ' After a rejection above, the width is already 0, so this block is skipped.
        If LineLoadWidth(Index + 1) > 0 Then
            ' find the slab depth at the start and at the end of the load
            TotalLength = 0
            StartSlabDepth = 0
            EndSlabDepth = 0
            ' TotalLength is the start of span i while the loop runs and ends as the full length
            ' again. An end point belongs to span i when it is past the span start (less
            ' tolerance) and no further than its end (plus tolerance). With spans 3.0 and 4.0, x
            ' 2.5 and width 2.0, the start 1.5 takes SlabDepth(1) and the end 3.5 takes
            ' SlabDepth(2).
            For i As Short = 1 To NoofSpans
                'slab depth at start of span
                If xcoordinate(Index + 1) - LineLoadWidth(Index + 1) / 2 > TotalLength - 0.00001 And xcoordinate(Index + 1) - LineLoadWidth(Index + 1) / 2 <= TotalLength + SpanLength(i) + 0.00001 Then
                    ' A point exactly on a support, such as 3.0, matches both neighbouring spans,
                    ' and the later span's depth wins. A point outside every span leaves the depth
                    ' at 0.
                    StartSlabDepth = SlabDepth(i)
                End If
                'slab depth at end of span
                If xcoordinate(Index + 1) + LineLoadWidth(Index + 1) / 2 > TotalLength - 0.00001 And xcoordinate(Index + 1) + LineLoadWidth(Index + 1) / 2 <= TotalLength + SpanLength(i) + 0.00001 Then
                    EndSlabDepth = SlabDepth(i)
                End If

                TotalLength = TotalLength + SpanLength(i)
            Next i
        End If
        ' Jumps over the error block to the shared exit that writes Cancel back.
        GoTo EventExitSub
ErrHandler:
        If ErrorToString(VB.Err.Number) = "Cancel was selected." Then
            GoTo EventExitSub
        Else
            MsgBox(ErrorToString(VB.Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' Only the first letter matters: d or D becomes "Dead" and l or L becomes "Live", so "lx"
    ''' becomes "Live". Rewriting the text re-fires this handler, which sees the same first letter
    ''' and stores the same word.
    ''' </summary>
    Private Sub txtLoadClassification_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtLoadClassification_9.TextChanged, _txtLoadClassification_8.TextChanged, _txtLoadClassification_7.TextChanged, _txtLoadClassification_6.TextChanged, _txtLoadClassification_5.TextChanged, _txtLoadClassification_4.TextChanged, _txtLoadClassification_3.TextChanged, _txtLoadClassification_2.TextChanged, _txtLoadClassification_1.TextChanged, _txtLoadClassification_0.TextChanged

        Dim NamePrefix As String = "_txtLoadClassification_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        picDraw.Visible = False
        On Error GoTo ErrHandler
        If Len(txtLoadClassification(Index).Text) > 0 Then
            If VB.Left(txtLoadClassification(Index).Text, 1) = "d" Or VB.Left(txtLoadClassification(Index).Text, 1) = "D" Then
                txtLoadClassification(Index).Text = "Dead"
                LoadClass(Index + 1) = txtLoadClassification(Index).Text

            ElseIf VB.Left(txtLoadClassification(Index).Text, 1) = "l" Or VB.Left(txtLoadClassification(Index).Text, 1) = "L" Then
                txtLoadClassification(Index).Text = "Live"
                LoadClass(Index + 1) = txtLoadClassification(Index).Text
            Else

                ' Any other first letter is rejected. The box is cleared, and the re-fired handler
                ' then sets LoadClass for this slot to an empty string.
                msg = MsgBox("Input must be Dead or Live", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtLoadClassification(Index).Text = ""
                txtLoadClassification(Index).Focus()

            End If

        Else
            ' An empty box leaves this load without a class.
            LoadClass(Index + 1) = ""
        End If
        Exit Sub
ErrHandler:
        ' Same message-text check as the other handlers: a cancel exits quietly, while any other
        ' error is shown and then triggers a project save.
        If ErrorToString(VB.Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(VB.Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If


    End Sub

    ''' <summary>
    ''' A click on a classification box only hides the drawing.
    ''' </summary>
    Private Sub txtLoadClassification_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtLoadClassification_9.Click, _txtLoadClassification_8.Click, _txtLoadClassification_7.Click, _txtLoadClassification_6.Click, _txtLoadClassification_5.Click, _txtLoadClassification_4.Click, _txtLoadClassification_3.Click, _txtLoadClassification_2.Click, _txtLoadClassification_1.Click, _txtLoadClassification_0.Click
        Dim NamePrefix As String = "_txtLoadClassification_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        picDraw.Visible = False
    End Sub

    ''' <summary>
    ''' Enter moves focus with a Tab and is swallowed, as for the width boxes.
    ''' </summary>
    Private Sub txtLoadClassification_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtLoadClassification_9.KeyPress, _txtLoadClassification_8.KeyPress, _txtLoadClassification_7.KeyPress, _txtLoadClassification_6.KeyPress, _txtLoadClassification_5.KeyPress, _txtLoadClassification_4.KeyPress, _txtLoadClassification_3.KeyPress, _txtLoadClassification_2.KeyPress, _txtLoadClassification_1.KeyPress, _txtLoadClassification_0.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtLoadClassification_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Follows the width handler's checks and fan-out, except that a load length has no cap against
    ''' the total span length.
    ''' </summary>
    Private Sub txtloadlength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadlength_0.TextChanged, _txtloadlength_1.TextChanged, _txtloadlength_2.TextChanged, _txtloadlength_3.TextChanged, _txtloadlength_4.TextChanged, _txtloadlength_5.TextChanged, _txtloadlength_6.TextChanged, _txtloadlength_7.TextChanged, _txtloadlength_8.TextChanged, _txtloadlength_9.TextChanged

        Dim NamePrefix As String = "_txtloadlength_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        On Error GoTo ErrHandler
        picDraw.Visible = False
        If Len(txtloadlength(Index).Text) > 0 Then
            ' A lone minus is caught before IsNumeric, as for the width, and clearing the box
            ' re-fires this handler, which zeroes the slot.
            If txtloadlength(Index).Text = "-" Then
                MsgBox("Load Length must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtloadlength(Index).Text = ""
                txtloadlength(Index).Focus()
            ElseIf Not IsNumeric(txtloadlength(Index).Text) Then
                MsgBox("load Length must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtloadlength(Index).Text = ""
                txtloadlength(Index).Focus()

            Else
                ' Box Index stores at LoadLength slot Index + 1.
                LoadLength(Index + 1) = CSng(txtloadlength(Index).Text)
                ' Needed because negative numbers pass IsNumeric. The slot is zeroed after the box
                ' is cleared.
                If LoadLength(Index + 1) < 0 Then
                    MsgBox("Load Length must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtloadlength(Index).Text = ""
                    txtloadlength(Index).Focus()
                    LoadLength(Index + 1) = 0
                Else
                    If LoadLength(Index + 1) > 0 Then
                        ' A positive length typed in the first box is copied to the other visible
                        ' boxes and their slots unless ExistProjectPointLoad is set. Each copy
                        ' re-fires this handler with a non-zero Index, so the copy does not spread
                        ' further.
                        If Index = 0 Then
                            For i As Short = 2 To NoofPointloads
                                If txtloadlength(i - 1).Visible And Not ExistProjectPointLoad Then
                                    LoadLength(i) = CSng(txtloadlength(0).Text)
                                    txtloadlength(i - 1).Text = txtloadlength(0).Text
                                End If
                            Next i
                        End If
                    End If
                End If

            End If

        Else
            ' Clearing a length box sets that load's length to 0.
            LoadLength(Index + 1) = 0

        End If
        Exit Sub
ErrHandler:
        ' A cancel exits quietly; any other error is shown and the project is saved.
        If ErrorToString(VB.Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(VB.Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If


    End Sub

    ''' <summary>
    ''' A click on a length box only hides the drawing.
    ''' </summary>
    Private Sub txtloadlength_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadlength_0.Click, _txtloadlength_1.Click, _txtloadlength_2.Click, _txtloadlength_3.Click, _txtloadlength_4.Click, _txtloadlength_5.Click, _txtloadlength_6.Click, _txtloadlength_7.Click, _txtloadlength_8.Click, _txtloadlength_9.Click
        Dim NamePrefix As String = "_txtloadlength_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        picDraw.Visible = False
    End Sub

    ''' <summary>
    ''' The load-length helper picture is visible only while a length box has focus.
    ''' </summary>
    Private Sub txtloadlength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadlength_0.Enter, _txtloadlength_1.Enter, _txtloadlength_2.Enter, _txtloadlength_3.Enter, _txtloadlength_4.Enter, _txtloadlength_5.Enter, _txtloadlength_6.Enter, _txtloadlength_7.Enter, _txtloadlength_8.Enter, _txtloadlength_9.Enter
        Dim NamePrefix As String = "_txtloadlength_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        PicLoadLength.Visible = True
    End Sub

    ''' <summary>
    ''' Enter becomes a Tab and is swallowed, so it never reaches the box.
    ''' </summary>
    Private Sub txtloadlength_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtloadlength_0.KeyPress, _txtloadlength_1.KeyPress, _txtloadlength_2.KeyPress, _txtloadlength_3.KeyPress, _txtloadlength_4.KeyPress, _txtloadlength_5.KeyPress, _txtloadlength_6.KeyPress, _txtloadlength_7.KeyPress, _txtloadlength_8.KeyPress, _txtloadlength_9.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtloadlength_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Hides the helper picture shown on Enter.
    ''' </summary>
    Private Sub txtloadlength_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtloadlength_0.Leave, _txtloadlength_1.Leave, _txtloadlength_2.Leave, _txtloadlength_3.Leave, _txtloadlength_4.Leave, _txtloadlength_5.Leave, _txtloadlength_6.Leave, _txtloadlength_7.Leave, _txtloadlength_8.Leave, _txtloadlength_9.Leave
        Dim NamePrefix As String = "_txtloadlength_"
        Dim Index As Short = CShort(CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length)))
        PicLoadLength.Visible = False
    End Sub
End Class
