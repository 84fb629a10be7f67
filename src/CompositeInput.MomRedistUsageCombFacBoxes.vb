' Runs the composite input form's moment redistribution, usage and combination factor controls,
' and writes the chosen values into shared state such as MomRedist, Usage, ShrinkReoRedist and
' CombFac. The combination factor boxes work as a set. Enter stores the current text in OldValue.
' TextChanged checks each keystroke and, for the first box, copies an accepted 0.4 or 0.6 to spans
' 2 to NoofSpans while NoCombFacChange is 0. Leave and Validating then set that flag, and
' Validating asks before copying a later change in the first box. Any error other than a cancel is
' shown to the user and followed by SaveProject.
Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

#Region "Moment Redistribution"
    ''' <summary>
    ''' Acts only for the option that became checked. It first derives MomRedist from cmbRedist and
    ''' the span count. It then cancels redistribution if the reinforcement ductility does not allow
    ''' it, and finally shows or hides the shrinkage redistribution choice.
    ''' </summary>
    Private Sub optMomRedist_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Returns at once unless Common.InitializeCompositeInput is True, so changes made while
        ' that flag is False leave MomRedist and the shrinkage controls untouched.
        If Common.InitializeCompositeInput = False Then Exit Sub

        If eventSender.Checked Then

            On Error GoTo ErrHandler

            Dim msg As String

            ' For example, two spans with combo index 0 give MomRedist 1. One span gives 0 through
            ' the next test, whatever the index.
            If cmbRedist.SelectedIndex = 0 And NoofSpans > 1 Then
                MomRedist = 1
            End If
            If cmbRedist.SelectedIndex = 1 Or NoofSpans = 1 Then
                MomRedist = 0
            End If
            ' MomRedist is already 0 from the test above, so this only warns and moves the combo
            ' back to index 1.
            If cmbRedist.SelectedIndex = 0 And NoofSpans = 1 Then '//ADDED 5/9/06
                msg = MsgBox("Moment redistribution is not possible for a single span.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                cmbRedist.SelectedIndex = 1
            End If

            If MomRedist = 1 Then

                'Moment redistribution changes:
                '1) If Strength Method for AS1170 NegReoDuctility can only be high (high ductility mesh is
                '   required for analysis to be valid)
                '2) AS4600 defines all mesh as high ductility
                '3) Shrinkage reo choice only for Amended AS mesh change

                TRY_Renamed = 1

                ' Under the AS design standard, any span from 2 to NoofSpans with low ductility
                ' negative reinforcement clears TRY_Renamed. With NoofSpans 3 and
                ' NegReoDuctility(3) = "Low", TRY_Renamed becomes 0.
                If DesignStandard = "AS" Then
                    For i As Integer = 2 To NoofSpans
                        If NegReoDuctility(i) = "Low" Then
                            TRY_Renamed = 0
                        End If
                    Next i

                    ' Both branches reset the combo to index 1 and MomRedist to 0; only the
                    ' message wording differs between the Amended standard and the others.
                    If TRY_Renamed = 0 Then
                        If Standard = "Amended" Then
                            msg = MsgBox("Moment redistribution is not possible with low ductility main reinforcement.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            cmbRedist.SelectedIndex = 1
                            MomRedist = 0
                        Else
                            msg = MsgBox("Moment redistribution is not possible with low ductility reinforcement.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")

                            cmbRedist.SelectedIndex = 1
                            MomRedist = 0
                        End If
                    End If
                Else
                    'AS4600 all mesh assumed high ductility

                End If

                ' The shrinkage redistribution choice is shown only for the AS Amended standard
                ' with low ductility mesh in the top crack-control position; in any other case it
                ' is hidden and ShrinkReoRedist is 0.
                If DesignStandard = "AS" And Standard = "Amended" Then
                    'negative mesh

                    If DuctileMesh = "Low" And CrackControlReoPos = "Top" Then

                        lblShrinkRedist.Visible = True
                        cmbShrinkRedist.Visible = True
                        ' A ShrinkReoRedist of 0 means no choice has been made yet and becomes 2,
                        ' which selects combo index 1; a stored 1 selects index 0.
                        If ShrinkReoRedist = 0 Then
                            ShrinkReoRedist = 2
                        End If
                        If ShrinkReoRedist = 1 Then
                            cmbShrinkRedist.SelectedIndex = 0
                        Else
                            If ShrinkReoRedist = 0 Then
                                ShrinkReoRedist = 2
                            End If
                            cmbShrinkRedist.SelectedIndex = 1
                        End If
                    Else
                        lblShrinkRedist.Visible = False
                        cmbShrinkRedist.Visible = False
                        ShrinkReoRedist = 0
                    End If
                End If

            Else
                ' With redistribution off, the shrinkage choice is hidden and reset to 0 so no
                ' earlier selection carries over.
                lblShrinkRedist.Visible = False
                cmbShrinkRedist.Visible = False
                ShrinkReoRedist = 0
            End If


            Exit Sub

            'If entering cancelled
ErrHandler:
            ' A cancel error exits quietly; any other error is shown, then the project is saved.
            If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

            SaveProject()

        End If

    End Sub
#End Region

#Region "Usage calse"
    ''' <summary>
    ''' Maps the two usage options to the Usage strings "Normal" and "Storage". Only the option that
    ''' became checked acts, so the handler runs once per switch.
    ''' </summary>
    Private Sub optUsage_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optUsage_2.CheckedChanged, _optUsage_1.CheckedChanged
        If Common.InitializeCompositeInput = False Then Exit Sub

        If eventSender.Checked Then

            On Error GoTo ErrHandler

            If _optUsage_1.Checked = True Then
                Usage = "Normal"
            End If

            If _optUsage_2.Checked = True Then
                Usage = "Storage"
            End If


            Exit Sub

            'If entering cancelled
ErrHandler:
            If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

            SaveProject()

        End If

    End Sub
#End Region

#Region "Combination factor"
    ''' <summary>
    ''' Checks every edit in a combination factor box. Partial text that can still become 0.4 or
    ''' 0.6, such as "0", "0." or ".4", is tolerated. Anything else clears the box, shows a message
    ''' and returns focus to it.
    ''' </summary>
    Private Sub txtcombfac_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtCombFac_10.TextChanged, _txtCombFac_9.TextChanged, _txtCombFac_8.TextChanged, _txtCombFac_7.TextChanged, _txtCombFac_6.TextChanged, _txtCombFac_5.TextChanged, _txtCombFac_4.TextChanged, _txtCombFac_3.TextChanged, _txtCombFac_2.TextChanged, _txtCombFac_1.TextChanged

        ' The index is the text after "_txtCombFac_" in the control name. For example,
        ' "_txtCombFac_10" gives 10, which selects txtCombFac(10) and CombFac(10).
        Dim Index As Short = eventSender.name.substring("_txtCombFac_".Length, eventSender.name.length - "_txtCombFac_".length)

        On Error GoTo ErrHandler
        Dim i As Short
        If Len(txtCombFac(Index).Text) > 0 Then

            ' A lone minus sign gets its own positive-value message before the general numeric
            ' check.
            If txtCombFac(Index).Text = "-" Then

                msg = MsgBox("Value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtCombFac(Index).Text = ""
                txtCombFac(Index).Focus()

                ' While box 1 still drives the others (NoCombFacChange = 0), rejecting its text
                ' also empties spans 2 to NoofSpans, so they do not keep copies of a value that
                ' was removed.
                If Index = 1 And NoCombFacChange = 0 Then
                    'set all combination factors
                    For i = 2 To NoofSpans
                        txtCombFac(i).Text = ""
                    Next
                End If

            ElseIf Not IsNumeric(txtCombFac(Index).Text) And txtCombFac(Index).Text <> "." Then

                msg = MsgBox("Value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtCombFac(Index).Text = ""
                txtCombFac(Index).Focus()

                If Index = 1 And NoCombFacChange = 0 Then
                    'set all combination factors
                    For i = 2 To NoofSpans
                        txtCombFac(i).Text = ""
                    Next

                End If

            ElseIf txtCombFac(Index).Text <> "." Then

                ' The text converts to the numeric CombFac; a lone "." never gets here because it
                ' is not yet a number.
                CombFac(Index) = txtCombFac(Index).Text

                ' Only 0.4 and 0.6 are accepted. ".4" and ".6" are rewritten with a leading zero;
                ' that rewrite raises TextChanged again with "0.4" or "0.6", which passes this
                ' same test.
                If CombFac(Index) = 0.4F Or CombFac(Index) = 0.6F Then
                    If txtCombFac(Index).Text = ".4" Then
                        txtCombFac(Index).Text = "0.4"
                    End If
                    If txtCombFac(Index).Text = ".6" Then
                        txtCombFac(Index).Text = "0.6"
                    End If

                    ' The first accepted value in box 1 of a new project (ExistingProjectComp = 0)
                    ' is copied to every other span. NoCombFacChange is then set, so this cascade
                    ' happens only once.
                    If Index = 1 And NoCombFacChange = 0 And ExistingProjectComp = 0 Then
                        'set all combination factors
                        For i = 2 To NoofSpans
                            CombFac(i) = txtCombFac(1).Text
                            txtCombFac(i).Text = txtCombFac(1).Text
                        Next
                        NoCombFacChange = 1
                    End If

                    'ACCOUNT FOR ALL OTHER VALUES

                ElseIf Len(txtCombFac(Index).Text) = 1 Then
                    ' A single numeric character other than "0", for example "1", converts but is
                    ' neither 0.4 nor 0.6, so it is rejected below.
                    If txtCombFac(Index).Text = "0" Or txtCombFac(Index).Text = "." Then
                        'do nothing
                    Else
                        'NOT VALID
                        msg = MsgBox("Value must be 0.4 or 0.6", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtCombFac(Index).Text = ""
                        txtCombFac(Index).Focus()

                        If Index = 1 And NoCombFacChange = 0 Then
                            'set all combination factors
                            For i = 2 To NoofSpans
                                txtCombFac(i).Text = ""
                            Next

                        End If
                    End If

                ElseIf Len(txtCombFac(Index).Text) = 2 Then
                    'ALLOW .X
                    If txtCombFac(Index).Text = ".4" Or txtCombFac(Index).Text = "0." Or txtCombFac(Index).Text = ".6" Then
                        'do nothing
                    Else
                        'NOT VALID
                        msg = MsgBox("Value must be 0.4 or 0.6", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        ' For two characters only "0." survives as an unfinished value, because
                        ' ".4" and ".6" were already accepted above. For example, "04" converts to
                        ' 4 and is cleared here.
                        txtCombFac(Index).Text = ""
                        txtCombFac(Index).Focus()

                        If Index = 1 And NoCombFacChange = 0 Then
                            'set all combination factors
                            For i = 2 To NoofSpans
                                txtCombFac(i).Text = ""
                            Next

                        End If
                    End If


                Else
                    'if text length >3, could be paste otherwise command
                    If CombFac(Index).ToString = "0.4" Or CombFac(Index).ToString = "0.6" Then
                        'do nothing
                    Else
                        'NOT VALID
                        msg = MsgBox("Value must be 0.4 or 0.6", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        ' Longer text, whether typed or pasted, is kept only when the number's
                        ' string form is "0.4" or "0.6"; for example, "0.5" is cleared here.
                        txtCombFac(Index).Text = ""
                        txtCombFac(Index).Focus()

                        If Index = 1 And NoCombFacChange = 0 Then
                            'set all combination factors
                            For i = 2 To NoofSpans
                                txtCombFac(i).Text = ""
                            Next

                        End If
                    End If
                End If
            End If

        Else

            ' An empty box sets its factor back to 0. While the cascade is still active, it also
            ' empties the other spans.
            CombFac(Index) = 0 'reset to zero

            If Index = 1 And NoCombFacChange = 0 Then
                'set all combination factors
                For i = 2 To NoofSpans
                    txtCombFac(i).Text = ""
                Next
            End If

        End If


        Exit Sub

        'If entering cancelled
ErrHandler:
        ' Same handling as the option handlers: a cancel exits quietly, and any other error is
        ' reported and followed by SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        SaveProject()


    End Sub
    ''' <summary>
    ''' Stores the box's text in OldValue on entry, but only when the text is not empty. Validating
    ''' compares against it to detect whether box 1 was edited.
    ''' </summary>
    Private Sub txtCombFac_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtCombFac_10.Enter, _txtCombFac_9.Enter, _txtCombFac_8.Enter, _txtCombFac_7.Enter, _txtCombFac_6.Enter, _txtCombFac_5.Enter, _txtCombFac_4.Enter, _txtCombFac_3.Enter, _txtCombFac_2.Enter, _txtCombFac_1.Enter

        With eventSender

            Dim Index As Short = eventSender.name.substring("_txtCombFac_".Length, eventSender.name.length - "_txtCombFac_".length)

            If Len(txtCombFac(Index).Text) > 0 Then
                OldValue = txtCombFac(Index).Text
            End If


        End With

    End Sub
    Private Sub txtCombFac_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtCombFac_10.KeyPress, _txtCombFac_9.KeyPress, _txtCombFac_8.KeyPress, _txtCombFac_7.KeyPress, _txtCombFac_6.KeyPress, _txtCombFac_5.KeyPress, _txtCombFac_4.KeyPress, _txtCombFac_3.KeyPress, _txtCombFac_2.KeyPress, _txtCombFac_1.KeyPress

        ' Enter (code 13) is sent on as a Tab and then swallowed, which moves focus on and so
        ' fires Leave and Validating for this box.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        With eventSender
            Dim Index As Short = eventSender.name.substring("_txtCombFac_".Length, eventSender.name.length - "_txtCombFac_".length)
            If KeyAscii = 13 Then
                System.Windows.Forms.SendKeys.Send("{tab}")
                KeyAscii = 0
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        End With

    End Sub
    ''' <summary>
    ''' Once box 1 holds text when focus leaves, NoCombFacChange is set, so later edits no longer
    ''' cascade from TextChanged. Leave fires before Validating, so Validating already sees the flag
    ''' set.
    ''' </summary>
    Private Sub txtcombfac_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtCombFac_10.Leave, _txtCombFac_9.Leave, _txtCombFac_8.Leave, _txtCombFac_7.Leave, _txtCombFac_6.Leave, _txtCombFac_5.Leave, _txtCombFac_4.Leave, _txtCombFac_3.Leave, _txtCombFac_2.Leave, _txtCombFac_1.Leave

        With eventSender
            Dim Index As Short = eventSender.name.substring("_txtCombFac_".Length, eventSender.name.length - "_txtCombFac_".length)
            If Index = 1 And Len(txtCombFac(Index).Text) > 0 Then
                NoCombFacChange = 1 'cannot change after data entered
            End If

        End With

    End Sub
    ''' <summary>
    ''' Cancel is read from eventArgs and written back unchanged, so this handler never keeps focus
    ''' in the box.
    ''' </summary>
    Private Sub txtCombFac_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtCombFac_10.Validating, _txtCombFac_9.Validating, _txtCombFac_8.Validating, _txtCombFac_7.Validating, _txtCombFac_6.Validating, _txtCombFac_5.Validating, _txtCombFac_4.Validating, _txtCombFac_3.Validating, _txtCombFac_2.Validating, _txtCombFac_1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = eventSender.name.substring("_txtCombFac_".Length, eventSender.name.length - "_txtCombFac_".length)

        On Error GoTo ErrHandler

        ' Only box 1 with more than one span can prompt. For example, with OldValue "0.4" and new
        ' text "0.6", answering Yes sets every other box to "0.6", and their TextChanged handlers
        ' then update CombFac.
        If NoCombFacChange = 1 And Index = 1 And NoofSpans > 1 Then

            'changed afterwards

            If OldValue <> txtCombFac(Index).Text Then
                Dim SetValues As Short
                SetValues = MsgBox("Do you want all combination factors to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")

                ForceMouseUp()
                If SetValues = MsgBoxResult.No Then

                ElseIf SetValues = MsgBoxResult.Yes Then
                    'set all combination factors
                    For i As Short = 2 To NoofSpans
                        txtCombFac(i).Text = txtCombFac(1).Text
                    Next

                End If

            End If

        ElseIf Index = 1 And Len(txtCombFac(Index).Text) > 0 Then

            'first time entry, so it cascades down, no need to warn
            NoCombFacChange = 1

        Else

        End If


        GoTo EventExitSub

        'If entering cancelled
ErrHandler:
        ' Errors jump here. A cancel goes straight to the exit; any other error is shown and the
        ' project is saved before Cancel is written back.
        If ErrorToString(Err.Number) = "Cancel was selected." Then GoTo EventExitSub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        SaveProject()

EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
#End Region

End Class
