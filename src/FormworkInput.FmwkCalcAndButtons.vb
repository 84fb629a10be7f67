' Event handlers for the formwork input form. The pans-fixed and wet-concrete combos turn the
' user's choices into shared values (PropSpacing, WetConcRes, IntEndContinuity, the cmbHPPlusExtra
' index) and raise FmwkInputChanged when a choice differs from the stored value. Any pending
' change hides CompositeInput and colours FmwkCalc Cornsilk until the calculation is run again.
' FmwkCalc_Click checks the input with CheckFmwkInput, rebuilds or restores the prop layout, runs
' AnalyseFmwk and then DesignFormwork for each block. With ProvProp 0 each block is designed once;
' with any other value a loop adds props and reanalyses until every block passes or TooManySpans
' is set. The other buttons go back to span input, open the composite input form, or show help,
' and each error handler ignores a cancel but otherwise shows the error and calls SaveProject.
Partial Public Class FormworkInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Combo index 0 maps to PropSpacing 3 and index 1 maps to PropSpacing 4, and each choice turns
    ''' the wet-concrete and HPPlusExtra options on or off.
    ''' </summary>
    Private Sub cmbPansFixed_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPansFixed.SelectedIndexChanged
        On Error GoTo ErrHandler
        ' These checks compare the new selection with the PropSpacing already stored, before it is
        ' overwritten below. For example, with PropSpacing 3, choosing index 1 sets
        ' FmwkInputChanged.
        If cmbPansFixed.SelectedIndex <> 0 And PropSpacing = 3 Then
            FmwkInputChanged = True
        End If

        If cmbPansFixed.SelectedIndex <> 1 And PropSpacing = 4 Then
            FmwkInputChanged = True
        End If

        ' A pending change hides the composite step and highlights FmwkCalc, so the composite
        ' stage cannot be reached until the formwork calculation is rerun. FmwkCalc_Click sets the
        ' colour back to Gainsboro.
        If FmwkInputChanged = True Or SpanInputChanged = True Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = System.Drawing.Color.Cornsilk
        End If

        ' With ProvProp 1, only the change flags above are updated; PropSpacing and the option
        ' controls are left as they are.
        If ProvProp = 1 Then Exit Sub

        If ProvProp = 0 Then
            If FrameType = "Steel" Then
                If cmbPansFixed.SelectedIndex = 0 Then
                    If PropSpacing <> 3 Then
                        FmwkInputChanged = True
                    End If
                    PropSpacing = 3

                    ' The wet-concrete option is offered only when BMT is above 0.75 and RibAttach
                    ' is 0. Combo index 0 stands for WetConcRes 1 and index 1 for WetConcRes 0,
                    ' the same mapping cmbWetConc_SelectedIndexChanged uses. In every other case
                    ' WetConcRes is forced to 0.
                    If BMT > 0.75 And RibAttach = 0 Then
                        cmbWetConc.Visible = True
                        lblWetConc.Visible = True
                        If WetConcRes = 1 Then
                            cmbWetConc.SelectedIndex = 0
                        End If
                        If WetConcRes = 0 Then
                            cmbWetConc.SelectedIndex = 1
                        End If
                    Else
                        WetConcRes = 0
                        cmbWetConc.Visible = False
                        lblWetConc.Visible = False
                    End If

                    ' The cmbHPPlusExtra index follows IntEndContinuity: 1 gives index 0 and any
                    ' other value gives index 1. A move away from the current index counts as an
                    ' input change.
                    If HPPlusExtra = 1 Then
                        FrmHPPlusExtra.Visible = True
                        cmbHPPlusExtra.Visible = True
                        lblHPPlusExtra.Visible = True
                        If IntEndContinuity = 1 Then
                            If cmbHPPlusExtra.SelectedIndex <> 0 Then
                                FmwkInputChanged = True
                            End If
                            cmbHPPlusExtra.SelectedIndex = 0
                        Else
                            If cmbHPPlusExtra.SelectedIndex <> 1 Then
                                FmwkInputChanged = True
                            End If
                            cmbHPPlusExtra.SelectedIndex = 1
                        End If
                        If BMT <= 0.75 Or BMT > 0.75 And RibAttach = 1 And (IntEndContinuity = 1 Or HPPlusExtra = 1) Then
                            FrmHPPlusExtra.Left = FrmHPPlusExtra.Left
                        End If
                    Else
                        cmbHPPlusExtra.Visible = False
                        lblHPPlusExtra.Visible = False
                    End If
                End If

                ' Index 1 clears WetConcRes and IntEndContinuity and hides both option combos, so
                ' neither value carries into the PropSpacing 4 design.
                If cmbPansFixed.SelectedIndex = 1 Then
                    If PropSpacing <> 4 Then
                        FmwkInputChanged = True
                    End If
                    PropSpacing = 4
                    WetConcRes = 0
                    IntEndContinuity = 0
                    cmbHPPlusExtra.Visible = False
                    lblHPPlusExtra.Visible = False
                    cmbWetConc.Visible = False
                    lblWetConc.Visible = False
                End If
            Else
                ' Frame types other than Steel never show the HPPlusExtra frame.
                FrmHPPlusExtra.Visible = False
            End If
        End If

        Exit Sub
ErrHandler:
        ' A cancel is detected by comparing the error text. Any other error is shown, followed by
        ' a save of the project, and the form stays open.
        If ErrorToString(Err.Number) = "Cancel was selected." Then 'cancel selected
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    ''' <summary>
    ''' This handler has no error trap, so an error here goes to the caller. The change flag is set
    ''' when the new selection differs from WetConcRes, and then WetConcRes is updated to match.
    ''' </summary>
    Private Sub cmbWetConc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWetConc.SelectedIndexChanged
        If FrameType = "Steel" Then
            ' Index 0 means WetConcRes 1. So with WetConcRes 0, picking index 0 is a real change;
            ' picking index 1 leaves the flag untouched.
            If WetConcRes = 0 And cmbWetConc.SelectedIndex = 0 Then FmwkInputChanged = True
            If WetConcRes = 1 And cmbWetConc.SelectedIndex = 1 Then FmwkInputChanged = True

            If FmwkInputChanged = True Or SpanInputChanged = True Then
                CompositeInput.Visible = False
                FmwkCalc.BackColor = System.Drawing.Color.Cornsilk
            End If

            If cmbWetConc.SelectedIndex = 1 Then
                WetConcRes = 0
            ElseIf cmbWetConc.SelectedIndex = 0 Then
                WetConcRes = 1
            End If
            ' cmbHPPlusExtra is synced again here. It gets index 0 when HPPlusExtra and
            ' IntEndContinuity are both 1, index 1 when only HPPlusExtra is 1, and it is hidden
            ' when HPPlusExtra is 0.
            If HPPlusExtra = 1 And IntEndContinuity = 1 Then
                FrmHPPlusExtra.Visible = True
                cmbHPPlusExtra.SelectedIndex = 0
            Else
                If HPPlusExtra = 0 Then
                    cmbHPPlusExtra.Visible = False
                    lblHPPlusExtra.Visible = False
                Else
                    FrmHPPlusExtra.Visible = True
                    cmbHPPlusExtra.SelectedIndex = 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The span form is re-shown and reconfigured after this form closes. The statements after
    ''' Me.Close still run within this handler.
    ''' </summary>
    Private Sub BacktoSpans_Click(sender As Object, e As EventArgs) Handles BacktoSpans.Click
        Button1.Focus()
        If Button1.Focused = True Then
        Else
        End If

        Me.Close()
        If NoofSpans = 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 Or
            NoofSpans > 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And NegReoCentre(2) > 0 And ConcStrength(NoofSpans) > 0 And ConcDens(NoofSpans) > 0 And NegReoCentre(NoofSpans) > 0 Then
        End If

        SpanInformationForm.Visible = True

        SpanInformationForm.ConfigureToolbar(False)

        ReturnSpanInput()
    End Sub

    Private Sub FmwkCalc_Click(sender As Object, e As EventArgs) Handles FmwkCalc.Click
        On Error GoTo ErrHandler
        Button1.Focus()
        If Button1.Focused = True Then
        Else
        End If
        ' Per-run state is reset here. TooManySpans must start at 0 because both the prop-adding
        ' loop and the final branching test it.
        TooManySpans = 0
        SavedNoofLines = 1
        CanSavePropMove = False

        Dim AllOK As Boolean
        ' The warning appears only when props were moved, ProvProp is 1 and at least one of
        ' DesignOK(1..NoofBlocks) is 0. Cancel leaves before any calculation; OK drops the saved
        ' prop positions.
        If MoveProps = True Then
            If ProvProp = 1 Then
                AllOK = True
                Dim i As Integer
                For i = 1 To NoofBlocks
                    If DesignOK(i) = 0 Then AllOK = False
                Next 'i

                If AllOK = False Then
                    Dim msg As String = MsgBox("You will lose the prop changes you have made if you continue, as further props will be added to ensure design is satisfactory", vbOKCancel, "Obsatra JalroLia® Slab Designer™")
                    If msg = vbCancel Then
                        Exit Sub
                    End If
                    If msg = vbOK Then
                        SavedProps = False
                    End If
                End If
            End If
        End If

        ' CheckFmwkInput sets CheckedFmwk, and only 0 lets the calculation go ahead. Any other
        ' value ends the handler without analysing.
        CheckFmwkInput()
        If CheckedFmwk = 0 Then
            ' The form stays disabled during the calculation. The incomplete-data messages, the
            ' TooManySpans branch and the error handler enable it again.
            Me.Enabled = False 'added 7/3/16 as seemed to get double "open" sometimes

            CountAnalysis = 0

            Me.CompositeInput.Visible = True
            Me.CompositeInput.BackColor = System.Drawing.Color.Cornsilk
            SpanInformationForm.CompositeInput.Visible = True
            SpanInformationForm.CompositeInput.BackColor = System.Drawing.Color.Cornsilk
            FmwkCalc.BackColor = System.Drawing.Color.Gainsboro

            If NoofSpans > 0 Then 'project defaults set, some job data now exists
                ' Data counts as complete only when the first and last spans both have a positive
                ' ConcDens.
                If ConcDens(1) > 0 And ConcDens(NoofSpans) > 0 Then

                    ReAnalyse = 0 'set redesign to false to start with
                    ReDesign = 0

                    'Forms framework changed or spans changed so setbacks are already done (in spaninputcheck for cases where spaninput has changed)
                    'So now just going to rerun based on everything that already exists.

                    If MoveProps = False Then
                        ' Fresh blocks and effective spans are computed unless saved props exist
                        ' and nothing has changed. In that case the user may restore the saved
                        ' positions, which, like MoveProps True, sets ReAnalyse and ReDesign to 1
                        ' and rebuilds the arrays in place of CalcNoofBlocks.
                        If SavedProps = False Then
                            CalcNoofBlocks()
                            CalcFmwkEffSpans()
                        Else
                            If FmwkInputChanged = False And SpanInputChanged = False Then
                                Dim msg As String = MsgBox("Do you want to return to the prop positions you saved before?", vbYesNo, "Obsatra JalroLia® Slab Designer™")
                                If msg = vbYes Then
                                    ReAnalyse = 1
                                    ReDesign = 1
                                    ErasingArraysFormwork()
                                    ReDimensioningArraysFmwk()
                                End If
                                If msg = vbNo Then
                                    SavedProps = False
                                    CalcNoofBlocks()
                                    CalcFmwkEffSpans()
                                End If
                            Else
                                SavedProps = False
                                CalcNoofBlocks()
                                CalcFmwkEffSpans()
                            End If
                        End If
                    Else
                        ReAnalyse = 1
                        ReDesign = 1
                        ErasingArraysFormwork()
                        ReDimensioningArraysFmwk()
                    End If

                    ' Both change flags are cleared before analysis, so only edits made after this
                    ' run bring back the Cornsilk highlight.
                    SpanInputChanged = False
                    FmwkInputChanged = False
                    AnalyseFmwk()

                    XCount = 1 'start with first span
                    CurrentForm = CurrentFormEnum.FormworkAnalysisResults
                    ' For ProvProp 0 there is a single design pass. Each DesignOK(i) is reset to 1
                    ' so DesignFormwork can lower it to 0, and XCount selects the block being
                    ' designed.
                    If ProvProp = 0 Then
                        If MessageformForm Is Nothing Then
                            MessageformForm = New MessageForm()
                            ' The message form is centred on the span form. For example, a span
                            ' form at X 100 and 800 wide, with a message form 300 wide, gives X =
                            ' 100 + 400 - 150 = 350; Y is worked out the same way.
                            MessageformForm.Location = New Point(SpanInformationForm.Location.X + (SpanInformationForm.Width / 2) - (MessageformForm.Width / 2), SpanInformationForm.Location.Y + (SpanInformationForm.Height / 2) - (MessageformForm.Height / 2))
                        End If
                        MessageformForm.AutoSizeMode = AutoSizeMode
                        MessageformForm.lblSubMessage.Text = "Please wait while calculations completed ..."
                        MessageformForm.lblSubMessage.Visible = True
                        MessageformForm.Show()
                        MessageformForm.Refresh()
                        Formwork = 1
                        Composite = 0
                        For i As Integer = 1 To NoofBlocks
                            DesignOK(i) = 1
                            XCount = i
                            DesignFormwork()
                            If DesignOK(i) = 0 Then
                                Thismsg(i) = "Design NOT OK"
                            Else
                                Thismsg(i) = "Design OK"
                            End If
                        Next


                        ' After the pass this form is shown again, and a new one is created first
                        ' if the shared reference is Nothing.
                        If FormworkInputForm Is Nothing Then
                            FormworkInputForm = New FormworkInput()
                            FormworkInputForm.Show()
                        Else
                            FormworkInputForm.Visible = True
                        End If


                        MessageformForm.Hide()


                    Else
                        If MessageformForm Is Nothing Then
                            MessageformForm = New MessageForm()
                            MessageformForm.Location = New Point(SpanInformationForm.Location.X + (SpanInformationForm.Width / 2) - (MessageformForm.Width / 2), SpanInformationForm.Location.Y + (SpanInformationForm.Height / 2) - (MessageformForm.Height / 2))
                        End If
                        MessageformForm.Show()
                        MessageformForm.Refresh()

                        ' For any ProvProp other than 0, one DesignFormwork call runs before the
                        ' loop, using the XCount left from above.
                        MessageformForm.lblMessage.Visible = True 'calculations commenced

                        DesignFormwork()

' Each pass designs every block and calls AddProp for each failure, stopping early if AddProp sets
' TooManySpans. If any block still fails, AnalyseFmwk reruns and ReDesign sends control back here.
' For example, if block 2 of 3 fails, a prop is added, the formwork is reanalysed, and the pass
' repeats until a full pass leaves every DesignOK at 1.
TryAgain:
                        ReDesign = 0
                        For XCount = 1 To NoofBlocks
                            DesignOK(XCount) = 1
                            DesignFormwork()

                            If DesignOK(XCount) = 0 Then
                                AddProp()
                                If TooManySpans = 1 Then
                                    Exit For
                                End If
                            End If
                        Next XCount

                        Me.Refresh()
                        If TooManySpans = 0 Then
                            For XCount = 1 To NoofBlocks
                                If DesignOK(XCount) = 0 Then
                                    AnalyseFmwk()
                                    ReDesign = 1
                                    Exit For
                                End If
                            Next XCount
                        End If

                        If ReDesign = 1 Then GoTo TryAgain
                    End If

                    ' The summary is built only when props could be fitted. Thismsg holds each
                    ' block's pass or fail text for the results form.
                    If TooManySpans = 0 Then 'test if it's now ok
                        XCount = 1
                        Formwork = 1
                        Composite = 0
                        For j As Integer = 1 To NoofBlocks
                            If DesignOK(j) = 0 Then
                                Thismsg(j) = "Design NOT OK"
                            Else
                                Thismsg(j) = "Design OK"
                            End If
                        Next

                        Dim Resultsform As FmwkModeResultsSummary = New FmwkModeResultsSummary()

                        Resultsform.Show()
                    End If

                    ' On success the span form is hidden and closed through its own routine. With
                    ' TooManySpans 1 the user is returned to the span form with this form closed.
                    If TooManySpans = 0 Then
                        SpanInformationForm.Visible = False
                        SpanInformationForm.SpanInformationFormClosing()
                    Else
                        If TooManySpans = 1 Then
                            ' Mono closes no disabled form.
                            Me.Enabled = True
                            Me.Close()
                            SpanInformationForm.Visible = True
                        End If
                    End If

                    ' The message form is closed and its reference cleared, so the next run
                    ' creates a new one and centres it again.
                    MessageformForm.Close()
                    MessageformForm = Nothing
                    Me.Refresh()
                Else
                    ' This message is reached when the first or last span has no ConcDens; the
                    ' form is enabled again so the user can correct it.
                    Dim msg As String = MsgBox("Formwork information not complete. Go to Formwork Input", , "Obsatra JalroLia® Slab Designer™")
                    Me.Enabled = True
                End If
            Else
                Dim msg As String = MsgBox("Span information not complete. Go to Formwork Input", , "Obsatra JalroLia® Slab Designer™")
                Me.Enabled = True
            End If
        End If
        Exit Sub
ErrHandler:
        ' The form is enabled first so an error cannot leave it disabled.
        Me.Enabled = True
        If ErrorToString(Err.Number) = "Cancel was selected." Then 'cancel selected
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ''' <summary>
    ''' The change-suppression flags are set to 1 and FmwkInputChanged is cleared before validation.
    ''' If CheckFmwkInput passes, existing composite and point-load forms are closed, a new
    ''' composite input form is opened, and this form closes.
    ''' </summary>
    Private Sub CompositeInput_Click(sender As Object, e As EventArgs) Handles CompositeInput.Click
        On Error GoTo ErrHandler
        Button1.Focus()
        If Button1.Focused = True Then
        Else
        End If
        'HP Plus change for composite part of job
        NoRibDefLimitChange = 1
        NoRibMaxDefChange = 1
        NoConcDensChange = 1
        NoReoAllowChange = 1
        NoStackMatChange = 1
        FntSize = 0 'test only


        FmwkInputChanged = False

        CheckFmwkInput()
        If CheckedFmwk = 0 Then
            ' Each Initialize flag is cleared just before its form is closed. The composite form
            ' is then always opened as a new instance, not reused.
            If Not CompositeInputForm Is Nothing Then
                InitializeCompositeInput = False
                CompositeInputForm.Close()
            End If
            CompositeInputForm = New JalroLia.CompositeInput()
            CompositeInputForm.Show()

            If Not FormPointLoadForm Is Nothing Then
                InitializeFormPointload = False
                FormPointLoadForm.Close()
            End If

            ' InitializeFormworkInput is cleared before this form closes through its shared
            ' reference.
            InitializeFormworkInput = False
            FormworkInputForm.Close()
        End If
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then 'cancel selected
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub ToolHelpFmwk_Click(sender As Object, e As EventArgs) Handles ToolHelpFmwk.Click
        'Help for JalroLia formwork input ToolHelp
        ThisHelpFile = "FmwkInfoHelp.rtf"
        ThisTitle = "Formwork input screen help tips"
        HelpForm.Show()
    End Sub

End Class
