' Checks and reacts to span layout input on the span form: the support-width boxes and the
' number-of-spans box. When a support width loses focus, the handler rejects zero widths at
' interior supports and warns about short bearing under negative deck overhangs. It can copy
' support 1's width to every support, decides from widths above 300 whether the slabs sit on band
' beams, and redraws once every input is filled. The span-count handler rejects bad text and flags
' downstream inputs as changed, and the key-press handler turns Enter into Tab. All three share
' form-level state such as NoofSpans, BandBeam and the change flags.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VS = Microsoft.VisualBasic.PowerPacks.Vs
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by all eleven support boxes. Supports run from 1 to NoofSpans+1, and span k sits
    ''' between supports k and k+1.
    ''' </summary>
    Private Sub txtSupportWidth_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles _txtSupportWidth_11.Validating, _txtSupportWidth_10.Validating, _txtSupportWidth_9.Validating, _txtSupportWidth_8.Validating, _txtSupportWidth_7.Validating, _txtSupportWidth_6.Validating, _txtSupportWidth_5.Validating, _txtSupportWidth_4.Validating, _txtSupportWidth_3.Validating, _txtSupportWidth_2.Validating, _txtSupportWidth_1.Validating
        ' While InitializeSpanInformation is False the handler does nothing, so values filled in
        ' by code raise no prompts.
        If InitializeSpanInformation = False Then Exit Sub
        ' Cancel is kept locally and written back at EventExitSub, which both the normal path and
        ' the error path reach.
        Dim Cancel As Boolean = e.Cancel
        Dim Index As Short
        Dim ArrayName As String
        Dim Ans As Short
        Dim k As Integer
        ArrayName = "_txtSupportWidth_"
        ' The index is the text after the prefix, so "_txtSupportWidth_10" gives 10.
        Index = CInt(sender.name.substring(ArrayName.Length, sender.name.length - ArrayName.Length))
        On Error GoTo DbError
        ' Only the two end supports may be zero, because they can end a cantilever. An interior
        ' zero is cleared and the event is cancelled so focus stays in the box.
        If Index > 1 And Index <= NoofSpans And txtSupportWidth(Index).Text = "0" Then
            msg = MsgBox("Width cannot be zero except at end of cantilever span i.e. support 1 or " & NoofSpans + 1, , "Obsatra JalroLia® Slab Designer™")
            txtSupportWidth(Index).Text = ""
            Cancel = True
        End If
        ' The left overhang of span Index bears on support Index. The last support has no span to
        ' its right, so it is skipped. A negative overhang fails when its size exceeds half the
        ' width less 25: width 200 gives a limit of 75, so -80 warns. The warning never cancels
        ' the edit.
        If Not Index > NoofSpans Then
            If LHSDeckOverhang(Index) < 0 Then
                If txtLHSDeckOverhang(Index).Visible = True Then
                    If Math.Abs(LHSDeckOverhang(Index)) > SupportWidth(Index) / 2 - 25 Then
                        msg = MsgBox("Support width insufficient - bearing width inadequate. Deck will be propped.", , "Obsatra JalroLia® Slab Designer™")
                        ForceMouseUp()
                    End If
                End If
            End If
        End If
        ' The right overhang of span Index-1 bears on support Index and is checked against the
        ' same limit.
        If Index > 1 And txtSupportWidth(Index).Text <> "" Then
            If RHSDeckOverhang(Index - 1) < 0 Then
                If txtRHSDeckOverhang(Index - 1).Visible = True Then
                    If Math.Abs(RHSDeckOverhang(Index - 1)) > SupportWidth(Index) / 2 - 25 Then
                        msg = MsgBox("Support width insufficient - bearing width inadequate. Deck will be propped", , "Obsatra JalroLia® Slab Designer™")
                        ForceMouseUp()
                    End If
                End If
            End If
        End If

        ' The copy-to-all prompt appears only for support 1, only when the flag is 1 and only when
        ' the value differs from OldValue. In every other case the flag is set back to 1.
        If NoSupportWidthChange = 1 And Index = 1 And Len(txtSupportWidth(Index).Text) > 0 And SupportWidth(Index) > 0 Then
            If OldValue <> CSng(txtSupportWidth(Index).Text) Then
                SpanInputChanged = True
                kcsChanged = 1
                Ans = MsgBox("Do you want all support widths to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                ForceMouseUp()
                If Ans = MsgBoxResult.Yes Then
                    For n = 2 To NoofSpans + 1
                        txtSupportWidth(n).Text = txtSupportWidth(1).Text
                    Next
                End If
            End If
        Else : NoSupportWidthChange = 1
        End If
        ' TRY_Renamed drops to 0 if any support box is empty, and the band-beam decision runs only
        ' when all are filled.
        TRY_Renamed = 1
        For n = 1 To NoofSpans + 1
            If Len(txtSupportWidth(n).Text) = 0 Then
                TRY_Renamed = 0
            End If
        Next n
        If TRY_Renamed = 1 Then
            BandBeam = 0
            ' And binds tighter than Or here, so a filled zero width at either end forces BandBeam
            ' to 0 without looking at the other widths.
            If Len(txtSupportWidth(1).Text) > 0 And SupportWidth(1) = 0 Or Len(txtSupportWidth(NoofSpans + 1).Text) > 0 And SupportWidth(NoofSpans + 1) = 0 Then
                BandBeam = 0
            Else
                For n = 1 To NoofSpans + 1
                    ' Any filled width above 300 makes band beams a candidate. Widths 200, 350,
                    ' 200 give BandBeam 1.
                    If Len(txtSupportWidth(n).Text) > 0 And SupportWidth(n) > 300 Then
                        BandBeam = 1
                    End If
                Next n
                ' The question is asked only while the depth label is hidden. Once band beams are
                ' shown, BandBeam stays 1 without asking again.
                If BandBeam = 1 And lblBandBeamDepth.Visible = False Then
                    If FrameType = "Concrete" Then
                        Ans = MsgBox("Are the slabs supported on band beams?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        ForceMouseUp()
                        If Ans = MsgBoxResult.Yes Then
                            BandBeam = 1
                        Else
                            BandBeam = 0
                        End If
                    Else
                        ' For a frame that is not concrete, Yes switches the frame to concrete.
                        ' Answering No and then confirming the widths keeps BandBeam 0. Answering
                        ' No to both clears every width above 300 so it can be entered again.
                        Ans = MsgBox("The supports are very wide for steel beams or masonry walls. Are the slabs supported on concrete band beams?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                        ForceMouseUp()
                        If Ans = MsgBoxResult.Yes Then
                            FrameType = "Concrete"
                            FrameTypeCombo.Text = FrameType
                            BandBeam = 1
                        Else
                            Ans = MsgBox("Are the support widths correct?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                            ForceMouseUp()
                            If Ans = MsgBoxResult.Yes Then
                                BandBeam = 0
                            Else
                                BandBeam = 0
                                For n = 1 To NoofSpans + 1
                                    If Len(txtSupportWidth(n).Text) > 0 And SupportWidth(n) > 300 Then
                                        txtSupportWidth(n).Text = ""
                                    End If
                                Next n
                            End If
                        End If
                    End If
                End If
            End If
            ' For band beams, a depth box appears for each support with a positive width, and each
            ' span's right deck end is set to "YES". Rib attachment is switched off and its combo
            ' moves to item 2.
            If BandBeam = 1 Then
                lblBandBeamDepth.Visible = True
                For n = 1 To NoofSpans + 1
                    If SupportWidth(n) > 0 Then
                        txtBandBeamDepth(n).Visible = True
                    End If
                    If n < NoofSpans + 1 Then txtRHSDeckEnd(n).Text = "YES"
                Next n
                If RibAttach = 1 Then
                    msg = MsgBox("Use of Obsatra JalroLia Plus™ in propped band beam construction is not economical and hence will not be used.", , "Obsatra JalroLia® Slab Designer™")
                    RibAttach = 0
                    cmbRibAttachment.SelectedIndex = 2
                End If
            Else
                ' Without band beams, every depth box from 1 to NoofSpans+1 is hidden.
                lblBandBeamDepth.Visible = False
                For n = 1 To NoofSpans + 1
                    txtBandBeamDepth(n).Visible = False
                Next
            End If
        End If
        ' Redrawing needs both sides valid and all three change flags at 1. With band beams shown,
        ' spans 1 to NoofSpans must each have depth, left overhang and right overhang text. When
        ' NoBandBeamDepthChange is 0 and any of these is missing, the picture is cleared instead.
        If LHSValid = True And RHSValid = True _
            And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then
            If txtBandBeamDepth(1).Visible = True Then
                If NoBandBeamDepthChange = 1 Then
                    Dim Length As Boolean
                    Length = True
                    For k = 1 To NoofSpans
                        If Len(txtBandBeamDepth(k).Text) = 0 Then
                            Length = False
                        End If
                        If Len(txtRHSDeckOverhang(k).Text) = 0 Then Length = False
                        If Len(txtLHSDeckOverhang(k).Text) = 0 Then Length = False
                    Next k
                    If Length = True Then
                        Call DrawInput()
                    End If
                ElseIf NoBandBeamDepthChange = 0 Then
                    Dim Length As Boolean
                    Length = True
                    For k = 1 To NoofSpans
                        If Len(txtBandBeamDepth(k).Text) = 0 Then
                            Length = False
                        End If
                        If Len(txtRHSDeckOverhang(k).Text) = 0 Then Length = False
                        If Len(txtLHSDeckOverhang(k).Text) = 0 Then Length = False
                    Next k
                    If Length = True Then
                        Call DrawInput()
                    Else
                        Me.Picture1.Image = Nothing
                    End If
                End If
            Else
                DrawInput()
            End If
        End If
        GoTo EventExitSub
' The "Cancel was selected." error is ignored. Any other error is shown and the project is saved,
' and control then falls through to EventExitSub.
DbError:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
EventExitSub:
        e.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Runs on every edit of the box, including the edits this handler makes itself. Clearing the
    ''' text re-enters the handler through the empty-text branch.
    ''' </summary>
    Private Sub txtNoofSpans_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtNoofSpans.TextChanged
        On Error GoTo DbError
        If Len(txtNoofSpans.Text) > 0 Then
            ' A lone minus sign gets its own message. Focus returns to the box only when
            ' PrintSpanInfo is 0.
            If txtNoofSpans.Text = "-" Then
                msg = MsgBox("No of spans must be positive", , "Obsatra JalroLia® Slab Designer™")
                txtNoofSpans.Text = ""
                If PrintSpanInfo = 0 Then txtNoofSpans.Focus()
            Else

                If Not IsNumeric(txtNoofSpans.Text) Then
                    msg = MsgBox("No of spans must be a number", , "Obsatra JalroLia® Slab Designer™")
                    txtNoofSpans.Text = ""
                    If PrintSpanInfo = 0 Then txtNoofSpans.Focus()
                Else

                    If FormStart > 1 Or ExistingProject = 1 Then
                        lblCantilever.Visible = True
                    End If

                    Call ConfigureToolbar(False)

                    ' A single span cannot have a zero-width end, because that would leave it
                    ' unsupported. Moment redistribution is also switched off for one span.
                    If txtNoofSpans.Text = "1" Then
                        If txtSupportWidth(1).Text = "0" Or txtSupportWidth(2).Text = "0" Then
                            msg = MsgBox("One span cannot have a zero support width", , "Obsatra JalroLia® Slab Designer™")
                            txtNoofSpans.Text = ""
                            If PrintSpanInfo = 0 Then txtNoofSpans.Focus()
                        End If
                        If MomRedist = 1 Then MomRedist = 0
                    End If

                    ' The count is compared with NoofSpans, which this handler does not update. A
                    ' different count marks the span, formwork and composite inputs as changed.
                    If Len(txtNoofSpans.Text) > 0 AndAlso NoofSpans <> CInt(txtNoofSpans.Text) Then
                        kcsChanged = 1
                        CompositeInput.Visible = False
                        SpanInputChanged = True
                        FmwkInputChanged = True
                        CompInputChanged = True

                    End If


                End If
            End If
        Else

            ' With the box empty, the input panels are hidden. On the first start of a new
            ' project, the rows for spans 2 to 10 and supports 3 to 11 are hidden too.
            FmwkInput.Visible = False
            CompositeInput.Visible = False
            cmdDrawInput.Visible = False
            If FormStart = 1 And ExistingProject = 0 Then
                For n = 2 To 10
                    LblSpanNo(n).Visible = False
                    lblSupportNo(n + 1).Visible = False
                    txtSpanLength(n).Visible = False
                    txtSlabDepth(n).Visible = False
                    txtSupportWidth(n + 1).Visible = False
                    lblIsCantilever(n).Visible = False
                    LblSpanNo(n).Visible = False
                    txtRHSDeckEnd(n).Visible = False
                    txtLHSDeckOverhang(n).Visible = False
                    txtRHSDeckOverhang(n).Visible = False
                    If BandBeam = 1 Then txtBandBeamDepth(n + 1).Visible = False
                Next
                txtSupportWidth(11).Visible = False
                If BandBeam = 1 Then txtBandBeamDepth(11).Visible = False
                ' When NoofSpans is 0, the deck-end texts at indices 0 and 1 are also cleared.
                If NoofSpans = 0 Then
                    txtRHSDeckEnd(1).Text = ""
                    txtRHSDeckEnd(0).Text = ""
                End If
            End If
        End If
        ' The composite panel hides whenever either flag is set, including flags set before this
        ' call.
        If FmwkInputChanged Or SpanInputChanged Then CompositeInput.Visible = False
        Exit Sub
DbError:
        ' Same handling as in the width handler: a cancel is ignored, while any other error is
        ' shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
    End Sub

    ''' <summary>
    ''' Enter is sent on as Tab so focus moves to the next control. The key is then replaced by
    ''' Chr(0) and marked handled, so nothing is typed into the box.
    ''' </summary>
    Private Sub txtNoofSpans_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNoofSpans.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

End Class
