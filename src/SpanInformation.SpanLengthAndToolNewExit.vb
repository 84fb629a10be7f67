' Event handlers for the span-length boxes, the New toolbar button and the Exit toolbar button on
' the span input form, all working through shared project state such as the span lengths, change
' flags and point-load arrays. Each span box's number is taken from its control name, so one
' handler serves all ten boxes. TextChanged checks and stores each keystroke's value, Enter
' records the starting value, and Validating compares against it to confirm the change, copy span
' 1 to the other spans, and delete loads that now lie beyond the slab. The New and Exit buttons
' ask whether to save before resetting the project or closing the program.
Option Strict Off
Option Explicit On
Partial Public Class SpanInformation
	Inherits System.Windows.Forms.Form

    Private Sub txtSpanLength_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSpanLength_10.TextChanged, _txtSpanLength_9.TextChanged, _txtSpanLength_8.TextChanged, _txtSpanLength_7.TextChanged, _txtSpanLength_6.TextChanged, _txtSpanLength_5.TextChanged, _txtSpanLength_4.TextChanged, _txtSpanLength_3.TextChanged, _txtSpanLength_2.TextChanged, _txtSpanLength_1.TextChanged
        ' The span number comes from the control name: "_txtSpanLength_3" has 15 prefix
        ' characters, so the substring after them is "3" and Index is 3.
        Dim Prefix As String = "_txtSpanLength_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))

        On Error GoTo ErrorHandler
        ' Runs on every keystroke, so a value such as "120" is checked as "1", then "12", then
        ' "120".
        MsgBoxDisplayed = False
        ' An emptied box is handled in the Else branch, which zeroes the stored length instead of
        ' showing a message.
        If Len(txtSpanLength(Index).Text) > 0 Then
            SpanInputChanged = True
            If FmwkInputChanged Or SpanInputChanged Then
                CompositeInput.Visible = False
            End If
            ' A lone minus sign is caught here so that a negative entry gets its own message
            ' before the general number check.
            If txtSpanLength(Index).Text = "-" Then
                msg = MsgBox("Span length must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSpanLength(Index).Text = ""
                If PrintSpanInfo = 0 Then txtSpanLength(Index).Focus()
                'Set Other list boxes to match 1st if it has changed
                If Index = 1 And NoSpanLengthChange = 0 Then
                    For n = 2 To NoofSpans
                        txtSpanLength(n).Text = ""
                    Next n
                End If
                Exit Sub
            End If
            If Not IsNumeric(txtSpanLength(Index).Text) Then
                msg = MsgBox("Span length must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSpanLength(Index).Text = ""
                If PrintSpanInfo = 0 Then txtSpanLength(Index).Focus()
                'Set Other list boxes to match 1st if it has changed
                If Index = 1 And NoSpanLengthChange = 0 Then
                    For n = 2 To NoofSpans
                        txtSpanLength(n).Text = ""
                    Next n
                End If
                Exit Sub
            End If

            ' Typing a length that differs from the stored one clears MoveProps and resets
            ' NoofBlocks to 0.
            If MoveProps Then
                If txtSpanLength(Index).Text <> SpanLength(Index) Then
                    MoveProps = False
                    If MoveProps = False Then NoofBlocks = 0
                End If
            End If
            ' Stored on every keystroke, so SpanLength(Index) always holds the latest valid text,
            ' which Validating then reads.
            SpanLength(Index) = System.Double.Parse(txtSpanLength(Index).Text)
            ' Accepted range is above 0 up to 15000; a parsed value of exactly 0 is stored without
            ' a message, and Validating rejects it when focus leaves.
            If SpanLength(Index) > 0 And SpanLength(Index) <= 15000 Then
                ConfigureToolbar(False)
                'Set Other list boxes to match 1st if it has changed
                If Index = 1 And NoSpanLengthChange = 0 And ExistingProject = 0 Then
                    For n = 2 To NoofSpans
                        SpanLength(n) = System.Double.Parse(txtSpanLength(1).Text)
                        txtSpanLength(n).Text = txtSpanLength(1).Text
                    Next n
                End If
                ' Under the BS standard with "Beams", a span over 3000 switches Standard to
                ' "Other". For example, 3500 shows the message and changes Standard, while 3000 is
                ' kept.
                If DesignStandard = "BS" And Standard = "Beams" Then
                    If SpanLength(Index) > 3000 Then
                        msg = MsgBox("Span length must be less than 3000mm if test results on beam are to be used in design. The 'Other' option will be chosen instead of 'Beams with studs'.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        Standard = "Other"
                    End If
                End If
            Else
                ' An out-of-range non-zero value such as 20000 or -5 is cleared; a zero leaves the
                ' box text in place for Validating to reject.
                If SpanLength(Index) <> 0 Then
                    msg = MsgBox("Span length must be between 1 and 15,000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtSpanLength(Index).Text = ""
                    If PrintSpanInfo = 0 Then txtSpanLength(Index).Focus()
                    'Set Other list boxes to match 1st if it has changed
                    If Index = 1 And NoSpanLengthChange = 0 Then
                        For n = 2 To NoofSpans
                            txtSpanLength(n).Text = ""
                        Next n
                    End If
                End If
            End If
        Else
            ' Blanking the box zeroes the stored span, and blanking span 1 of an unconfirmed entry
            ' also blanks the spans that copied it.
            txtSpanLength(Index).Text = ""
            SpanLength(Index) = 0
            'Set Other list boxes to match 1st if it has changed
            If Index = 1 And NoSpanLengthChange = 0 Then
                For n = 2 To NoofSpans
                    txtSpanLength(n).Text = ""
                Next n
            End If
        End If
        Exit Sub
ErrorHandler: 
        ' A "Cancel was selected." error ends the handler silently; any other error is reported
        ' and the project is saved.
        If Err.Description = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
	End Sub
	
	Private Sub txtSpanLength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSpanLength_10.Enter, _txtSpanLength_9.Enter, _txtSpanLength_8.Enter, _txtSpanLength_7.Enter, _txtSpanLength_6.Enter, _txtSpanLength_5.Enter, _txtSpanLength_4.Enter, _txtSpanLength_3.Enter, _txtSpanLength_2.Enter, _txtSpanLength_1.Enter
        Dim Prefix As String = "_txtSpanLength_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))

        On Error GoTo ErrorHandler
        ' The number of spans must be known first, because the copy loops and the load checks run
        ' over spans 2 to NoofSpans.
        If txtNoofSpans.Text = "" Then
            msg = MsgBox("No of spans must be entered first", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            If PrintSpanInfo = 0 Then txtNoofSpans.Focus()
        Else
            ' The input drawing is refreshed only once both ends are valid and span length, slab
            ' depth and support width are all confirmed; when the band-beam depth box is shown,
            ' its depth must be confirmed as well.
            If LHSValid And RHSValid And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
                If txtBandBeamDepth(1).Visible Then
                    If NoBandBeamDepthChange = 1 Then
                        DrawInput()
                    End If
                Else
                    DrawInput()
                End If
            End If
        End If
        ' OldValue is the value on entry; Validating compares the final text with it to decide
        ' whether the span really changed.
        If Len(txtSpanLength(Index).Text) > 0 Then OldValue = System.Double.Parse(txtSpanLength(Index).Text)
        Exit Sub
ErrorHandler: 
        If Err.Description = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
	End Sub
	
	Private Sub txtSpanLength_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtSpanLength_10.KeyPress, _txtSpanLength_9.KeyPress, _txtSpanLength_8.KeyPress, _txtSpanLength_7.KeyPress, _txtSpanLength_6.KeyPress, _txtSpanLength_5.KeyPress, _txtSpanLength_4.KeyPress, _txtSpanLength_3.KeyPress, _txtSpanLength_2.KeyPress, _txtSpanLength_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Prefix As String = "_txtSpanLength_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        ' Enter (13) is turned into a Tab so that focus moves to the next control, and setting
        ' KeyAscii to 0 marks the key as handled so the box does not receive it.
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSpanLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtSpanLength_10.Validating, _txtSpanLength_9.Validating, _txtSpanLength_8.Validating, _txtSpanLength_7.Validating, _txtSpanLength_6.Validating, _txtSpanLength_5.Validating, _txtSpanLength_4.Validating, _txtSpanLength_3.Validating, _txtSpanLength_2.Validating, _txtSpanLength_1.Validating
        ' The Cancel flag is copied here and written back at EventExitSub; it is set to True only
        ' for a zero span, which keeps focus in the box.
        Dim cancel As Boolean = eventArgs.Cancel
        Dim Prefix As String = "_txtSpanLength_"
        Dim Index As Short = CInt(eventSender.name.substring(Prefix.Length, eventSender.name.length - Prefix.Length))
        On Error GoTo ErrorHandler
        Dim Length As Single
        Dim x As Short
        ' Resp collects the numbers of the loads to delete, filled from index 1 upward as x
        ' advances.
        Dim Resp(10) As Short

        If Len(txtSpanLength(Index).Text) > 0 Then
            ' A zero here means TextChanged parsed a value that rounds to nothing usable, for
            ' example "0".
            If SpanLength(Index) = 0 Then
                msg = MsgBox("Span length must be between 1 and 15,000", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSpanLength(Index).Text = ""
                If PrintSpanInfo = 0 Then txtSpanLength(Index).Focus()
                'Set Other list boxes to match 1st if it has changed
                If Index = 1 And NoSpanLengthChange = 0 Then
                    For n = 2 To NoofSpans
                        txtSpanLength(n).Text = ""
                    Next n
                End If
                cancel = True
            ElseIf OldValue <> System.Double.Parse(txtSpanLength(Index).Text) Then
                SpanInputChanged = True
                kcsChanged = 1

                'Set Other list boxes to match 1st if it has changed
                If NoSpanLengthChange = 1 And Index = 1 And NoofSpans > 1 Then
                    Dim reply As Short = MsgBox("Do you want all span lengths to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    If reply = 6 Then
                        For n = 2 To NoofSpans
                            txtSpanLength(n).Text = txtSpanLength(1).Text
                        Next n
                    End If
                Else
                    ' The first confirmed entry in span 1 sets NoSpanLengthChange to 1, which
                    ' stops the automatic copying in TextChanged.
                    If Index = 1 Then If Len(txtSpanLength(Index).Text) > 0 Then NoSpanLengthChange = 1
                End If
                'Delete point and line loads outside range if span length changed
                x = 1
                ' The total slab length is the sum of all spans. For example, spans of 3000 and
                ' 4000 give 7000, so a point load at 6900 with width 400 reaches 7100 and is
                ' marked for deletion.
                Length = 0
                For n = 1 To NoofSpans
                    Length = Length + SpanLength(n)
                Next n
                If NoofPointloads > 0 Then
	                For Ln = 1 To NoofPointloads
                        ' A fixed load is tested at its x-coordinate plus half its width; a moving
                        ' load is tested at both its start and end points.
                        If Not MovingLoad(Ln) Then
                            If xcoordinate(Ln) + LoadWidth(Ln) / 2 > Length Then
                                MsgBox("Point/Line load no " & CStr(Ln) & " will be deleted")
                                Resp(x) = Ln
                                x = x + 1
                            End If
                        Else
                            If Not Wheel(Ln) Then
                                If StartPoint(Ln) + LoadWidth(Ln) / 2 > Length Or EndPoint(Ln) + LoadWidth(Ln) / 2 > Length Then
                                    MsgBox("Moving load " & CStr(Ln) & " will be deleted")
                                    Resp(x) = Ln
                                    x = x + 1
                                End If
                            Else
                                ' A wheel load is tested against half its wheel width and half its
                                ' wheel length at both its start and end, so any of the four edges
                                ' running past the slab deletes it.
                                If StartPoint(Ln) + WheelWidth(Ln) / 2 > Length Or _
                                   StartPoint(Ln) + WheelLength(Ln) / 2 > Length Or _
                                   EndPoint(Ln) + WheelWidth(Ln) / 2 > Length Or _
                                   EndPoint(Ln) + WheelLength(Ln) / 2 > Length Then
                                    MsgBox("Wheel load " & CStr(Ln) & " will be deleted")
                                    Resp(x) = Ln
                                    x = x + 1
                                End If
                            End If
                        End If
                    Next Ln
                    If x > 1 Then
                        For n = 1 To x - 1
                            ' Each earlier deletion shifts later loads down by one, so the start
                            ' is adjusted by n - 1. For example, with Resp = 2 and 5, load 2 is
                            ' removed first and the old load 5 is then found at position 4.
                            For Ln = Resp(n) - n + 1 To NoofPointloads
                                PointLoad(Ln) = PointLoad(Ln + 1)
                                LineLoad(Ln) = LineLoad(Ln + 1)
                                MovingLoad(Ln) = MovingLoad(Ln + 1)
                                Wheel(Ln) = Wheel(Ln + 1)
                                PointLoadValue(Ln) = PointLoadValue(Ln + 1)
                                xcoordinate(Ln) = xcoordinate(Ln + 1)
                                LoadWidth(Ln) = LoadWidth(Ln + 1)
                                LoadLength(Ln) = LoadLength(Ln + 1)
                                LineLoadWidth(Ln) = LineLoadWidth(Ln + 1)
                                StartPoint(Ln) = StartPoint(Ln + 1)
                                EndPoint(Ln) = EndPoint(Ln + 1)
                                WheelWidth(Ln) = WheelWidth(Ln + 1)
                                WheelLength(Ln) = WheelLength(Ln + 1)
                                LoadClass(Ln) = LoadClass(Ln + 1)
                                MovLdAnalPos(Ln) = MovLdAnalPos(Ln + 1)
                            Next Ln
                            NoofPointloads = NoofPointloads - 1
                            ' PointLoadExists is cleared once the last load has been removed.
                            If NoofPointloads = 0 Then PointLoadExists = False
                        Next n
                    End If
                End If
            End If
        End If
        ' The same redraw condition as on Enter, applied after the change so that the drawing
        ' shows the new lengths.
        If LHSValid And RHSValid And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
            If txtBandBeamDepth(1).Visible Then
                If NoBandBeamDepthChange = 1 Then
                    DrawInput()
                End If
            Else
                DrawInput()
            End If
        End If
        GoTo EventExitSub
ErrorHandler: 
        If Err.Description = "Cancel was selected." Then
            GoTo EventExitSub
        End If
        ' Unlike the other handlers, the error path falls through to EventExitSub, so the Cancel
        ' flag is still returned.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
EventExitSub:
        eventArgs.Cancel = cancel
    End Sub

    Public Sub toolNew1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolNew1.Click
        On Error GoTo ErrorHandler
        txtProjectName.Focus()
        ' Asks about saving only for a named, unsaved project. The loop repeats SaveProject until
        ' the project is saved or the save is cancelled.
        If ProjectName <> "" And ProjectSaved = 0 Then
            msg = MsgBox("Do you want to save the current project?", MsgBoxStyle.YesNoCancel, "Obsatra JalroLia® Slab Designer™")
            Cancelled = 0
            Do While msg = vbYes And ProjectSaved = 0 And Cancelled = 0
                SavingProjectsOpen.Title = "Saving a Obsatra JalroLia® Slab Design Project"
                SaveProject()
            Loop
            ' Cancel, or a cancelled save, leaves the current project open and unchanged.
            If msg = vbCancel Or Cancelled = 1 Then
                Cancelled = 0
                Exit Sub
            End If
        End If
        ' The reset order is: clear the controls, close the input forms, and create the new
        ' project, before the counts and flags are set.
        ClearControls()
        CloseInputForms()
        NewProject()
        ProjectSaved = 0

        NoofSpans = 0
        ExistingProject = 0
        MoveProps = False
        ' Each New flag set to 1 marks that input form's data as new for the fresh project.
        NewSpanInfo = 1
        NewFmwkInfo = 1
        NewCompInfo = 1
        NewReoInfo = 1
        NewPtLdInfo = 1
        ' The form's Load handler is called directly to rebuild the span form for the empty
        ' project.
        SpanInformationForm.SpanInformation_Load(New System.Object, New System.EventArgs)
        ConfigureToolbar(False)
        ' The confirmation flags and both end checks are cleared after the load call, so they
        ' start at their unconfirmed values whatever the load left in them.
        NoSupportWidthChange = 0
        NoSpanLengthChange = 0
        NoSlabDepthChange = 0
        RHSValid = False
        LHSValid = False
        Exit Sub
ErrorHandler: 
        If Err.Description = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub toolExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolExit.Click
        ' Asks about saving only when spans exist and no exit or span printing is in progress.
        ' With no spans the program closes at once; in any other case nothing happens.
        If NoofSpans > 0 And ExitProgram = 0 And PrintSpanInfo = 0 Then
            msg = MsgBox("Do you want to save the project?", MsgBoxStyle.YesNoCancel, "Obsatra JalroLia® Slab Designer™")

            If msg = CStr(vbYes) Then
                CommonDialog1Open.Title = "Saving a Obsatra JalroLia® Slab Design Project"
                lblSave.Visible = True
                ' Refresh shows the saving label before SaveProject runs.
                Refresh()
                Cancelled = 0
                SaveProject()
                lblSave.Visible = False
                ' A cancelled or failed save keeps the program and the project open.
                If Cancelled = 1 Or ProjectSaved = 0 Then Exit Sub
                ExitProgram = 1
                Application.Exit()
            ElseIf msg = CStr(vbCancel) Then
                ' Cancel only repaints the form and keeps the program open.
                Refresh()
            Else
                ExitProgram = 1
                Application.Exit()
            End If
        ElseIf NoofSpans = 0 Then
            ExitProgram = 1
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Performs the same reset as the New button, but without asking whether to save, leaving an
    ''' empty project with every confirmation flag cleared.
    ''' </summary>
    Public Sub OpenCancelledOnNew()
        ClearControls()
        CloseInputForms()
        NewProject()
        ProjectSaved = 0

        NoofSpans = 0
        ExistingProject = 0
        MoveProps = False
        NewSpanInfo = 1
        NewFmwkInfo = 1
        NewCompInfo = 1
        NewReoInfo = 1
        NewPtLdInfo = 1
        SpanInformationForm.SpanInformation_Load(New System.Object, New System.EventArgs)
        ConfigureToolbar(False)
        NoSupportWidthChange = 0
        NoSpanLengthChange = 0
        NoSlabDepthChange = 0
        RHSValid = False
        LHSValid = False
    End Sub

End Class
