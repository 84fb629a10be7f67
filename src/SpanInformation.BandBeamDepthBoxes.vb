' Validates and stores band beam depths for each support and left-hand deck overhangs for each
' span, typed into indexed text boxes on the span form. Each handler gets its array index from the
' numeric suffix of the sending control's name. A band beam entry goes through TextChanged, which
' range-checks three-character values, and then Validating, which rechecks a value of any length
' when focus leaves and can copy box 1 to the other boxes. Enter records OldValue for Validating's
' change test. Both Enter and Validating redraw the project only when LHSValid, RHSValid, the
' No...Change flags and every needed box are filled in. NoBandBeamDepthChange decides whether box
' 1 is copied automatically (0) or only after a Yes prompt (1), and Validating switches it from 0
' to 1.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form
#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles
    Private Sub txtBandBeamDepth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtBandBeamDepth_11.TextChanged, _txtBandBeamDepth_10.TextChanged, _txtBandBeamDepth_9.TextChanged, _txtBandBeamDepth_8.TextChanged, _txtBandBeamDepth_7.TextChanged, _txtBandBeamDepth_6.TextChanged, _txtBandBeamDepth_5.TextChanged, _txtBandBeamDepth_4.TextChanged, _txtBandBeamDepth_3.TextChanged, _txtBandBeamDepth_2.TextChanged, _txtBandBeamDepth_1.TextChanged
        Dim NamePrefix As String = "_txtBandBeamDepth_"
        ' The index is the text after the 18-character prefix, so "_txtBandBeamDepth_7" gives 7.
        ' This runs before On Error is set, so a failed conversion is not caught by ErrHandler.
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        'Span information has been changed
        On Error GoTo ErrHandler
        ' Non-empty text is checked and possibly stored. Empty text, including text cleared by
        ' this handler itself, falls to the Else branch, which zeroes the stored depth.
        If Len(txtBandBeamDepth(Index).Text) > 0 Then
            SpanInputChanged = True 'A band beam depth has been changed
            If FmwkInputChanged = True Or SpanInputChanged = True Then
                ' CompositeInput is hidden as soon as any band beam text is entered, so it cannot
                ' reflect input that has since changed.
                CompositeInput.Visible = False
            End If
            ' IsNumeric rejects a lone minus sign, so this case comes first to give the "positive"
            ' message instead of the "number" message. Clearing the text raises TextChanged again
            ' with empty text, and that second call sets BandBeamDepth(Index) to 0.
            If txtBandBeamDepth(Index).Text = "-" Then
                msg = MsgBox("Band beam depth must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtBandBeamDepth(Index).Text = ""
                If PrintSpanInfo = 0 Then
                    txtBandBeamDepth(Index).Focus()
                End If
                ' While NoBandBeamDepthChange is 0, boxes 2 to NoofSpans+1 mirror box 1, so
                ' rejecting box 1 blanks them as well.
                If Index = 1 And NoBandBeamDepthChange = 0 Then
                    For n = 2 To NoofSpans + 1
                        txtBandBeamDepth(n).Text = ""
                    Next n
                End If
            ElseIf Not IsNumeric(txtBandBeamDepth(Index).Text) Then
                msg = MsgBox("Band beam depth must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtBandBeamDepth(Index).Text = ""
                If PrintSpanInfo = 0 Then
                    txtBandBeamDepth(Index).Focus()
                End If
                If Index = 1 And NoBandBeamDepthChange = 0 Then
                    For n = 2 To NoofSpans + 1
                        txtBandBeamDepth(n).Text = ""
                    Next n
                End If
            ElseIf Len(txtBandBeamDepth(Index).Text) = 3 Then
                If MoveProps Then
                    ' Stored props are only dropped when the text really differs from the saved
                    ' depth. Re-entering the same value keeps MoveProps set.
                    If txtBandBeamDepth(Index).Text <> BandBeamDepth(Index) Then
                        MoveProps = False
                        If MoveProps = False Then
                            NoofBlocks = 0 'Disable disabling of change to No of stitches from 8 to 10 for Cliplok with endlap >200mm by setting NoofBlocks to 0
                        End If
                    End If
                End If

                ' The value is stored before the range test. A rejected value is replaced with 0
                ' when its box is cleared and TextChanged fires again.
                BandBeamDepth(Index) = txtBandBeamDepth(Index).Text
                ConfigureToolbar(False) 'Deactivate Toolbar, save Band Beam Depth
                ' TRY_Renamed becomes the minimum allowed depth at support Index, which lies
                ' between span Index-1 and span Index. Box 1 uses SlabDepth(1), the last box uses
                ' SlabDepth(NoofSpans), and an inner box uses the deeper of its two neighbours.
                ' For example, with SlabDepth(2)=200 and SlabDepth(3)=250, box 3 needs at least
                ' 250. An index above NoofSpans+1 leaves TRY_Renamed at its previous value.
                If Index = 1 Then
                    TRY_Renamed = SlabDepth(Index) 'First span
                ElseIf Index > 1 And Index < NoofSpans + 1 Then   'Intermediate span
                    TRY_Renamed = SlabDepth(Index - 1) 'First setting of Try_Renamed is RH support of support to theLeft of Index
                    If SlabDepth(Index) > TRY_Renamed Then
                        TRY_Renamed = SlabDepth(Index) 'If LH slab depth > Try_Renamed that is deepest so far this span, save it as TRY
                    End If
                ElseIf Index = NoofSpans + 1 Then 'End span
                    TRY_Renamed = SlabDepth(Index - 1) 'SD of spans on Left
                End If
                ' A value is rejected below TRY_Renamed or above 800, while a value equal to
                ' either limit passes. With TRY_Renamed = 250, "240" and "900" are cleared and
                ' "250" is kept.
                If Len(txtBandBeamDepth(Index).Text) = 3 And (BandBeamDepth(Index) < TRY_Renamed Or BandBeamDepth(Index) > 800) Then
                    msg = MsgBox("Band beam depth must be greater than the adjoining slab depths and less than 800mm", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtBandBeamDepth(Index).Text = ""
                    If PrintSpanInfo = 0 Then
                        txtBandBeamDepth(Index).Focus()
                    End If
                    If Index = 1 And NoBandBeamDepthChange = 0 Then
                        For n = 2 To NoofSpans + 1
                            txtBandBeamDepth(n).Text = ""
                        Next n
                    End If
                ElseIf Index > 1 Then
                    If BandBeamDepth(Index) < SlabDepth(Index - 1) Then
                        msg = MsgBox("Band beam depth must be greater than the adjoining slab depths and less than 800mm", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtBandBeamDepth(Index).Text = ""
                        If PrintSpanInfo = 0 Then
                            txtBandBeamDepth(Index).Focus()
                        End If
                        If Index = 1 And NoBandBeamDepthChange = 0 Then
                            For n = 2 To NoofSpans + 1
                                txtBandBeamDepth(n).Text = ""
                            Next n
                        End If
                    End If
                End If
                ' A value rejected above has already been reset to 0 by the re-entrant
                ' TextChanged, so this test only passes for a depth that was accepted.
                If BandBeamDepth(Index) >= TRY_Renamed And BandBeamDepth(Index) <= 800 Then
                    ' The copy happens only for box 1 while NoBandBeamDepthChange is 0, and only
                    ' when this is not a loaded project or box 2 is still empty. This keeps the
                    ' values read from a saved project from being overwritten.
                    If Index = 1 And NoBandBeamDepthChange = 0 And (ExistingProject = 0 Or Len(txtBandBeamDepth(2).Text) = 0) Then 'The input is not being read from a file or it is but Spans 2 etc band beams are in a new project
                        For n = 2 To NoofSpans + 1
                            BandBeamDepth(n) = txtBandBeamDepth(1).Text 'Transfer band beam depth to all other spans
                            ' Each assignment raises TextChanged for box n, so every copied value
                            ' is checked again against that support's own adjoining slab depths
                            ' and may be cleared there.
                            txtBandBeamDepth(n).Text = txtBandBeamDepth(1).Text
                        Next
                    End If
                End If
            End If  'Error free band beam depth ie if not equal to '-' or greater than TRY_Renamed

        Else
            ' An empty box stores 0. While box 1 is still the master value, the mirrored boxes are
            ' blanked too.
            BandBeamDepth(Index) = 0
            If Index = 1 And NoBandBeamDepthChange = 0 Then
                For n = 2 To NoofSpans + 1
                    txtBandBeamDepth(n).Text = ""
                Next n
            End If
        End If
        Exit Sub

ErrHandler:
        ' A cancel error exits silently. Any other error is shown, and then the project is saved
        ' through SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
    Private Sub txtBandBeamDepth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtBandBeamDepth_11.Enter, _txtBandBeamDepth_10.Enter, _txtBandBeamDepth_9.Enter, _txtBandBeamDepth_8.Enter, _txtBandBeamDepth_7.Enter, _txtBandBeamDepth_6.Enter, _txtBandBeamDepth_5.Enter, _txtBandBeamDepth_4.Enter, _txtBandBeamDepth_3.Enter, _txtBandBeamDepth_2.Enter, _txtBandBeamDepth_1.Enter
        Dim NamePrefix As String = "_txtBandBeamDepth_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        On Error GoTo ErrHandler
        ' Band beam input depends on NoofSpans, so entering a box before the span count exists
        ' sends the user back to the span count box.
        If txtNoofSpans.Text = "" Then
            msg = MsgBox("No of spans must be entered first", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            If PrintSpanInfo = 0 Then
                txtNoofSpans.Focus()
            End If
        ElseIf LHSValid = True And RHSValid = True And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then 'Data has been input to all text fields and Support Code is not being changed so it's OK to draw the project

            ' When the band beam boxes are visible, the drawing is redrawn only if indices 1 to
            ' NoofSpans of the band beam, RHS overhang and LHS overhang boxes are all non-empty.
            ' Without band beams the project is redrawn straight away.
            If txtBandBeamDepth(1).Visible = True Then 'Project has band beams
                If NoBandBeamDepthChange = 1 Then
                    Dim AllDataInput As Boolean = True
                    For i As Integer = 1 To NoofSpans
                        If Len(txtBandBeamDepth(i).Text) = 0 Then
                            AllDataInput = False
                        End If
                        If Len(txtRHSDeckOverhang(i).Text) = 0 Then
                            AllDataInput = False
                        End If
                        If Len(txtLHSDeckOverhang(i).Text) = 0 Then
                            AllDataInput = False
                        End If
                    Next
                    If AllDataInput = True Then
                        DrawInput()
                    End If
                ElseIf NoBandBeamDepthChange = 0 Then
                    Dim AllDataInput As Boolean = True
                    kcsChanged = 1
                    For i As Integer = 1 To NoofSpans
                        If Len(txtBandBeamDepth(i).Text) = 0 Then
                            AllDataInput = False
                        End If
                        If Len(txtRHSDeckOverhang(i).Text) = 0 Then
                            AllDataInput = False
                        End If
                        If Len(txtLHSDeckOverhang(i).Text) = 0 Then
                            AllDataInput = False
                        End If
                    Next
                    If AllDataInput = True Then
                        DrawInput()
                    Else
                        Picture1.Image = Nothing
                    End If
                End If
            Else
                DrawInput()
            End If

        End If

        ' OldValue is the depth shown when the box gained focus. Validating compares against it to
        ' decide whether box 1 really changed. An empty box leaves OldValue at whatever it held
        ' before.
        If Len(txtBandBeamDepth(Index).Text) > 0 Then
            OldValue = CSng(txtBandBeamDepth(Index).Text)
        End If
        Exit Sub

ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
    Private Sub txtBandBeamDepth_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtBandBeamDepth_11.KeyPress, _txtBandBeamDepth_10.KeyPress, _txtBandBeamDepth_9.KeyPress, _txtBandBeamDepth_8.KeyPress, _txtBandBeamDepth_7.KeyPress, _txtBandBeamDepth_6.KeyPress, _txtBandBeamDepth_5.KeyPress, _txtBandBeamDepth_4.KeyPress, _txtBandBeamDepth_3.KeyPress, _txtBandBeamDepth_2.KeyPress, _txtBandBeamDepth_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim NamePrefix As String = "_txtBandBeamDepth_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        ' Return is turned into a Tab so that pressing Enter moves to the next box and fires
        ' Validating. The key itself is swallowed by setting KeyChar to Chr(0) and Handled.
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtBandBeamDepth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtBandBeamDepth_11.Validating, _txtBandBeamDepth_10.Validating, _txtBandBeamDepth_9.Validating, _txtBandBeamDepth_8.Validating, _txtBandBeamDepth_7.Validating, _txtBandBeamDepth_6.Validating, _txtBandBeamDepth_5.Validating, _txtBandBeamDepth_4.Validating, _txtBandBeamDepth_3.Validating, _txtBandBeamDepth_2.Validating, _txtBandBeamDepth_1.Validating
        ' Cancel is kept locally and written back at EventExitSub. Both the normal path and the
        ' error path pass through that label.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NamePrefix As String = "_txtBandBeamDepth_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        On Error GoTo ErrHandler

        If Len(txtBandBeamDepth(Index).Text) > 0 Then

            ' Unlike TextChanged, this stores a value of any length, so "95" or "1000" is
            ' range-checked here when focus leaves the box.
            BandBeamDepth(Index) = txtBandBeamDepth(Index).Text
            ' This computes the same minimum depth from the adjoining slabs as in TextChanged, so
            ' both handlers accept the same range.
            If Index = 1 Then   'First span
                TRY_Renamed = SlabDepth(Index)
            ElseIf Index > 1 And Index < NoofSpans + 1 Then   'Intermediate span
                TRY_Renamed = SlabDepth(Index - 1) 'First setting of Try_Renamed is RH support of support to theLeft of Index
                If SlabDepth(Index) > TRY_Renamed Then 'If LH slab depth > Try_Renamed that is deepest so far this span, save it as TRY
                    TRY_Renamed = SlabDepth(Index)
                End If
            ElseIf Index = NoofSpans + 1 Then 'End span
                TRY_Renamed = SlabDepth(Index - 1)
            End If
            Dim answer As Short
            ' Setting Cancel to True keeps focus in the cleared box until an acceptable depth or
            ' an empty value is entered.
            If BandBeamDepth(Index) < TRY_Renamed Or BandBeamDepth(Index) > 800 Then
                msg = MsgBox("Band beam depth must be greater than adjoining slab depths and less than 800mm", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtBandBeamDepth(Index).Text = ""
                Cancel = True
                If Index = 1 And NoBandBeamDepthChange = 0 Then
                    For n = 2 To NoofSpans + 1
                        txtBandBeamDepth(n).Text = ""
                    Next n
                End If
            ElseIf Index > 1 Then
                If BandBeamDepth(Index) < SlabDepth(Index - 1) Then

                    msg = MsgBox("Band beam depth must be greater than adjoining slab depths and less than 800mm", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtBandBeamDepth(Index).Text = ""
                    Cancel = True
                    If Index = 1 And NoBandBeamDepthChange = 0 Then
                        For n = 2 To NoofSpans + 1
                            txtBandBeamDepth(n).Text = ""
                        Next n
                    End If
                Else
                End If
            Else
                ' This branch is reached only for box 1 holding a valid depth, so only box 1 can
                ' trigger the change prompt or flip NoBandBeamDepthChange.
                If OldValue <> CDbl(txtBandBeamDepth(Index).Text) Then
                    SpanInputChanged = True
                    ' The first valid change of box 1 while NoBandBeamDepthChange is 0 sets it to
                    ' 1, ending automatic copying. After that, each change to box 1 asks before
                    ' the copy is made.
                    If NoBandBeamDepthChange = 1 And Index = 1 Then
                        answer = MsgBox("Do you want all band beam depths to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        ' 6 is the MsgBox result for Yes. Copying sets each box's text, and with
                        ' the flag now 1 the re-entrant TextChanged does not copy any further.
                        If answer = 6 Then 'Yes
                            For n = 2 To NoofSpans + 1
                                txtBandBeamDepth(n).Text = txtBandBeamDepth(1).Text
                            Next n
                        End If
                    Else
                        NoBandBeamDepthChange = 1
                    End If
                End If
            End If
        End If

        ' This uses the same all-boxes-filled redraw test as the Enter handler. Unlike Enter, it
        ' does not set kcsChanged here.
        If LHSValid = True And RHSValid = True Then
            If NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then 'Data has been input to all text fields and Support Code is not being changed so it's OK to draw the project

                If txtBandBeamDepth(1).Visible = True Then 'Project has band beams
                    If NoBandBeamDepthChange = 1 Then
                        Dim AllDataInput As Boolean = True
                        For i As Integer = 1 To NoofSpans
                            If Len(txtBandBeamDepth(i).Text) = 0 Then
                                AllDataInput = False
                            End If
                            If Len(txtRHSDeckOverhang(i).Text) = 0 Then
                                AllDataInput = False
                            End If
                            If Len(txtLHSDeckOverhang(i).Text) = 0 Then
                                AllDataInput = False
                            End If
                        Next
                        If AllDataInput = True Then
                            DrawInput()
                        End If
                    ElseIf NoBandBeamDepthChange = 0 Then
                        Dim AllDataInput As Boolean = True
                        For i As Integer = 1 To NoofSpans
                            If Len(txtBandBeamDepth(i).Text) = 0 Then
                                AllDataInput = False
                            End If
                            If Len(txtRHSDeckOverhang(i).Text) = 0 Then
                                AllDataInput = False
                            End If
                            If Len(txtLHSDeckOverhang(i).Text) = 0 Then
                                AllDataInput = False
                            End If
                        Next
                        If AllDataInput = True Then
                            DrawInput()
                        Else
                            Picture1.Image = Nothing
                        End If
                    End If
                Else
                    DrawInput()
                End If
            End If
        End If
        ' This jump skips ErrHandler on success, so the saved Cancel value is still applied.
        GoTo EventExitSub

ErrHandler:
        ' A cancel error falls straight through to EventExitSub with no message and no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtLHSDeckOverhang_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtLHSDeckOverhang_10.TextChanged, _txtLHSDeckOverhang_9.TextChanged, _txtLHSDeckOverhang_8.TextChanged, _txtLHSDeckOverhang_7.TextChanged, _txtLHSDeckOverhang_6.TextChanged, _txtLHSDeckOverhang_5.TextChanged, _txtLHSDeckOverhang_4.TextChanged, _txtLHSDeckOverhang_3.TextChanged, _txtLHSDeckOverhang_2.TextChanged, _txtLHSDeckOverhang_1.TextChanged
        Dim NamePrefix As String = "_txtLHSDeckOverhang_"
        Dim Index As Short = CInt(eventSender.name.substring(NamePrefix.Length, eventSender.name.length - NamePrefix.Length))
        On Error GoTo ErrHandler
        ' LHSValid starts as true on every change and is set to false below only when a visible
        ' box ends up empty.
        LHSValid = True
        If Len(txtLHSDeckOverhang(Index).Text) > 0 And txtLHSDeckOverhang(Index).Visible = True Then
            If IsNumeric(txtLHSDeckOverhang(Index).Text) Then
                SpanInputChanged = True
                If FmwkInputChanged = True Or SpanInputChanged = True Then
                    CompositeInput.Visible = False
                End If
                If MoveProps = True Then
                    ' As with band beam depths, stored props are dropped only when the overhang
                    ' actually differs from the saved value.
                    If txtLHSDeckOverhang(Index).Text <> LHSDeckOverhang(Index) Then
                        MoveProps = False
                        If MoveProps = False Then
                            NoofBlocks = 0 'Disable disabling of change to No of stitches from 8 to 10 for Cliplok with endlap >200mm by setting NoofBlocks to 0
                        End If
                    End If
                End If
                LHSDeckOverhang(Index) = txtLHSDeckOverhang(Index).Text
                ConfigureToolbar(False) 'Deactivate Toolbar, Save LH data Distance
                ' ThisLHSDeckOH keeps the value as typed. LHSDeckOverhang for boxes after the
                ' first is forced negative, so entering "150" in box 3 stores LHSDeckOverhang(3) =
                ' -150.
                ThisLHSDeckOH(Index) = txtLHSDeckOverhang(Index).Text
                If Index > 1 Then
                    If LHSDeckOverhang(Index) > 0 Then
                        LHSDeckOverhang(Index) = LHSDeckOverhang(Index) * -1
                    End If
                End If
                If Index > 1 Then
                    If LHSDeckOverhang(Index) > 0 Then
                        msg = MsgBox("Distance must be negative", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtLHSDeckOverhang(Index).Text = ""
                        LHSDeckOverhang(Index) = 0
                    End If
                End If
            Else
                ' A lone minus is allowed as the start of a negative entry. Any other non-numeric
                ' text is rejected and cleared.
                If txtLHSDeckOverhang(Index).Text <> "-" Then
                    msg = MsgBox("Distance must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtLHSDeckOverhang(Index).Text = ""
                End If
            End If
        Else
            ' An empty or hidden box zeroes the stored overhang here only when PrintSpanInfo is 0.
            If PrintSpanInfo = 0 Then
                LHSDeckOverhang(Index) = 0
            End If
        End If
        ' Any empty box zeroes the stored overhang whatever PrintSpanInfo holds.
        If Len(txtLHSDeckOverhang(Index).Text) = 0 Then
            LHSDeckOverhang(Index) = 0
        End If
        ' An empty visible overhang blocks a full redraw through LHSValid. Instead the picture is
        ' cleared, and DrawEndLeft is called for box 1 or DrawIntLeft for any other box.
        If Len(txtLHSDeckOverhang(Index).Text) = 0 And txtLHSDeckOverhang(Index).Visible = True Then
            LHSValid = False
            Picture1.Image = Nothing
            If Index = 1 Then
                DrawEndLeft()
            Else
                DrawIntLeft()
            End If
        End If
        ' CompositeInput is hidden again here because the paths above can change the input without
        ' reaching the first hide.
        If FmwkInputChanged = True Or SpanInputChanged = True Then
            CompositeInput.Visible = False
        End If
        Exit Sub

ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

End Class
