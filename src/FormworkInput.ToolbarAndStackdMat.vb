' Handles the formwork input form's per-span stacked material boxes, its toolbar actions and two
' option combo boxes. The stacked material handlers read txtStackdMat(Index), an array that
' GetIndices fills by matching control names with their numeric suffixes. Leave and Validating
' share the NoStackMatChange flag: Leave sets it once a box holds text, and Validating then offers
' to copy span 1's value to the other spans. The combo handlers compare the new selection with
' ProvPonding or StackdMatPos before overwriting them, set FmwkInputChanged, and clear MoveProps
' and NoofBlocks so the next formwork calculation rebuilds its blocks. The formwork calculation
' analyses and then designs each block, and may add props in a loop until every block passes or
' TooManySpans is raised.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms.Form
Imports System.Windows.Forms.PrintPreviewDialog
Imports System.Windows.Forms.PageSetupDialog
Imports System.Drawing.Printing
Partial Public Class FormworkInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns Enter into a Tab keystroke so the user can step through the span boxes with Enter. Any
    ''' other key is written back unchanged and passes through to the box.
    ''' </summary>
    Private Sub txtStackdMat_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtStackdMat_10.KeyPress, _txtStackdMat_9.KeyPress, _txtStackdMat_8.KeyPress, _txtStackdMat_7.KeyPress, _txtStackdMat_6.KeyPress, _txtStackdMat_5.KeyPress, _txtStackdMat_4.KeyPress, _txtStackdMat_3.KeyPress, _txtStackdMat_2.KeyPress, _txtStackdMat_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The span number comes from the control name's suffix. For "_txtStackdMat_10" the prefix
        ' is 14 characters, so Substring(14, 16 - 14) gives "10" and Index is 10.
        Dim Index As Short = CInt(eventSender.name.substring("_txtStackdMat_".Length, eventSender.name.length - "_txtStackdMat_".Length))
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        ' Enter was replaced by 0, so Chr(0) is written back and Handled stops the character from
        ' reaching the box.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Adds a leading zero to entries such as ".5", which become "0.5". A non-empty box sets
    ''' NoStackMatChange, which Validating needs before it will offer to copy the value to other
    ''' spans.
    ''' </summary>
    Private Sub txtStackdMat_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtStackdMat_10.Leave, _txtStackdMat_9.Leave, _txtStackdMat_8.Leave, _txtStackdMat_7.Leave, _txtStackdMat_6.Leave, _txtStackdMat_5.Leave, _txtStackdMat_4.Leave, _txtStackdMat_3.Leave, _txtStackdMat_2.Leave, _txtStackdMat_1.Leave
        Dim Index As Short = CInt(eventSender.name.substring("_txtStackdMat_".Length, eventSender.name.length - "_txtStackdMat_".Length))
        If Microsoft.VisualBasic.Left(txtStackdMat(Index).Text, 1) = "." Then
            txtStackdMat(Index).Text = "0" & txtStackdMat(Index).Text
        End If
        If Len(txtStackdMat(Index).Text) > 0 Then
            NoStackMatChange = 1
        End If
    End Sub
    ''' <summary>
    ''' Cancel is read first and written back unchanged at eventExit, so this handler never keeps
    ''' focus in the box, even after an error.
    ''' </summary>
    Private Sub txtStackdMat_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtStackdMat_10.Validating, _txtStackdMat_9.Validating, _txtStackdMat_8.Validating, _txtStackdMat_7.Validating, _txtStackdMat_6.Validating, _txtStackdMat_5.Validating, _txtStackdMat_4.Validating, _txtStackdMat_3.Validating, _txtStackdMat_2.Validating, _txtStackdMat_1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short = CInt(eventSender.name.substring("_txtStackdMat_".Length, eventSender.name.length - "_txtStackdMat_".Length))
        ' CDbl on text that is not numeric raises an error here. That error lands in ErrHandler
        ' instead of escaping the event.
        On Error GoTo ErrHandler
        If Len(txtStackdMat(Index).Text) > 0 Then
            ' The prompt appears only when span 1's box has changed, NoStackMatChange is already 1
            ' and there is more than one span.
            If NoStackMatChange = 1 And Index = 1 And SpanInputCheck.NoofSpans > 1 Then
                If OldValue <> CDbl(txtStackdMat(Index).Text) Then
                    Dim Response As Short = MsgBox("Do you want all stacked material loads to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                    ForceMouseUp()
                    ' 6 is the Yes result of a YesNo message box. With 3 spans, Yes copies box 1's
                    ' text into boxes 2 and 3.
                    If Response = 6 Then
                        For X As Short = 2 To SpanInputCheck.NoofSpans
                            txtStackdMat(X).Text = txtStackdMat(1).Text
                        Next
                    End If
                End If
            Else
                ' When the prompt conditions fail, a non-empty span 1 box still arms the flag, so
                ' a later validation of that box can prompt.
                If Index = 1 And Len(txtStackdMat(Index).Text) > 0 Then
                    NoStackMatChange = 1
                End If
            End If
        End If
        GoTo eventExit
' An error whose message reads "Cancel was selected." is ignored. Any other error is shown,
' followed by a notice, and the project is saved. Control then falls through to eventExit.
ErrHandler: 'Error has occurred.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
eventExit:
        eventArgs.Cancel = Cancel

    End Sub
    ''' <summary>
    ''' Moving focus to Button1 makes the control that had focus raise its Leave and Validating
    ''' events, so pending edits are committed before the input is checked.
    ''' </summary>
    Private Sub toolICS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo ErrHandler
        Button1.Focus()
        If Button1.Focused = True Then
        End If
        ' Sets all five per-field change flags to 1 and clears FntSize and FmwkInputChanged before
        ' CheckFmwkInput runs.
        NoRibDefLimitChange = 1
        NoRibMaxDefChange = 1
        NoConcDensChange = 1
        NoReoAllowChange = 1
        NoStackMatChange = 1
        FntSize = 0
        FmwkInputChanged = False
        CheckFmwkInput()
        ' The form switches to composite input only when CheckedFmwk is 0 after the check.
        ' Otherwise this form stays open.
        If CheckedFmwk = 0 Then
            If CompositeInputForm Is Nothing Then
            Else
                ' Each Initialize flag is cleared just before its form is closed, for the
                ' composite and point-load forms alike.
                InitializeCompositeInput = False
                CompositeInputForm.Close()
            End If
            ' A new CompositeInput instance is created and stored in CompositeInputForm, replacing
            ' any instance closed above.
            Dim strTempForm As New CompositeInput
            CompositeInputForm = strTempForm
            CompositeInputForm.Show()
            If FormPointLoadForm Is Nothing Then
            Else
                InitializeFormPointload = False
                FormPointLoadForm.Close()
            End If
            InitializeFormworkInput = False
            FormworkInputForm.Close()
        End If
        Exit Sub

ErrHandler:    'Error has occurred.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    ''' <summary>
    ''' Commits pending edits by moving focus to Button1, closes this form and makes
    ''' SpanInformationForm visible again.
    ''' </summary>
    Private Sub toolSpanInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Button1.Focus()

        If Button1.Focused = True Then
        End If

        Me.Close()
        If NoofSpans = 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 Or NoofSpans > 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And NegReoCentre(2) > 0 And ConcStrength(NoofSpans) > 0 And ConcDens(NoofSpans) > 0 And NegReoCentre(NoofSpans) > 0 Then

        End If
        SpanInformationForm.Visible = True
    End Sub

    ''' <summary>
    ''' Prints the form with its navigation buttons hidden, then restores only the buttons that were
    ''' visible before.
    ''' </summary>
    Private Sub toolPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolPrint.Click

        Button1.Focus()
        If Button1.Focused = True Then
        End If
        ' Focus moves to cmbPondedConc when its index is 0 or 1, so the combo holds focus during
        ' printing.
        If cmbPondedConc.SelectedIndex = 0 Then
            cmbPondedConc.Focus()
        ElseIf cmbPondedConc.SelectedIndex = 1 Then
            cmbPondedConc.Focus()
        End If
        ' Each visible button adds a marker: "1" for BacktoSpans, ",2" for CompositeInput and ",3"
        ' for FmwkCalc. If BacktoSpans and FmwkCalc are visible, the string is "1,3". The "1"
        ' search cannot match the other markers because neither contains a 1.
        Dim ButtonVisibleString As String = ""
        If BacktoSpans.Visible = True Then
            ButtonVisibleString = ButtonVisibleString & "1"
        End If
        If CompositeInput.Visible = True Then
            ButtonVisibleString = ButtonVisibleString & ",2"
        End If
        If FmwkCalc.Visible = True Then
            ButtonVisibleString = ButtonVisibleString & ",3"
        End If
        If InStr(ButtonVisibleString, "1") > 0 Then
            BacktoSpans.Visible = False
        End If
        If InStr(ButtonVisibleString, ",2") > 0 Then
            CompositeInput.Visible = False
        End If
        If InStr(ButtonVisibleString, ",3") > 0 Then
            FmwkCalc.Visible = False
        End If
        ' The form is printed while the recorded buttons are hidden. The same markers are then
        ' read back to show those buttons again.
        Printing.Print(Me)
        If InStr(ButtonVisibleString, "1") > 0 Then
            BacktoSpans.Visible = True
        End If
        If InStr(ButtonVisibleString, ",2") > 0 Then
            CompositeInput.Visible = True
        End If
        If InStr(ButtonVisibleString, ",3") > 0 Then
            FmwkCalc.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Runs the formwork analysis and design. It needs NoofSpans above 0 and a concrete density on
    ''' the first and last spans, and shows a message box if either is missing.
    ''' </summary>
    Private Sub toolFormworkModeCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo ErrHandler
        Button1.Focus()
        If Button1.Focused = True Then
        Else
        End If
        CountAnalysis = 0
        FmwkInputChanged = False
        If NoofSpans > 0 Then
            If ConcDens(1) > 0 And ConcDens(NoofSpans) > 0 Then
                ReAnalyse = 0
                ReDesign = 0
                ' With MoveProps False, the blocks and effective spans are recalculated. With
                ' MoveProps True, the arrays are cleared and re-sized, and ReAnalyse and ReDesign
                ' are set to 1 before analysis.
                If MoveProps = False Then
                    CalcNoofBlocks()
                    CalcFmwkEffSpans()
                Else
                    ReAnalyse = 1
                    ReDesign = 1
                    ErasingArraysFormwork()
                    ReDimensioningArraysFmwk()
                End If
                AnalyseFmwk()
                ' XCount is set to a block number before each DesignFormwork call, both here and
                ' in the loops below.
                XCount = 1

                CurrentForm = CurrentFormEnum.FormworkAnalysisResults
                ' With ProvProp 0, each block is designed once. Otherwise props are added until
                ' every block passes or TooManySpans is raised.
                If ProvProp = 0 Then
                    If MessageformForm Is Nothing Then
                        Dim strTempForm As New MessageForm
                        MessageformForm = strTempForm
                        MessageformForm.Height = 61
                        MessageformForm.Panel1.Height = 61
                        ' The message form is centred on SpanInformationForm only when it is first
                        ' created. For example, a span form at X 100 and 800 wide with a 300-wide
                        ' message gives X = 100 + 400 - 150 = 350.
                        MessageformForm.Location = New System.Drawing.Point(SpanInformationForm.Location.X + SpanInformationForm.Width / 2 - MessageformForm.Width / 2, SpanInformationForm.Location.Y + SpanInformationForm.Height / 2 - MessageformForm.Height / 2)
                    End If
                    MessageformForm.Width = MessageformForm.PreferredSize.Width
                    MessageformForm.lblSubMessage.Text = "Please wait while calculations completed ..."
                    MessageformForm.lblSubMessage.Visible = True
                    MessageformForm.Show()
                    MessageformForm.Refresh()

                    Formwork = 1
                    Composite = 0
                    For Contin As Integer = 1 To NoofBlocks
                        ' DesignOK is preset to 1. A 0 after DesignFormwork means that block
                        ' failed, and Thismsg records the outcome for the output.
                        DesignOK(Contin) = 1
                        XCount = Contin

                        DesignFormwork()

                        If DesignOK(Contin) = 0 Then
                            Thismsg(Contin) = "Design NOT OK"
                        Else
                            Thismsg(Contin) = "Design OK"
                        End If
                    Next
                    XCount = 1
                    DrawOutputFmwk()
                Else
                    If MessageformForm Is Nothing Then
                        Dim strTempForm As New MessageForm
                        MessageformForm = strTempForm
                        MessageformForm.Height = 61
                        MessageformForm.Panel1.Height = 61
                        MessageformForm.Location = New System.Drawing.Point(SpanInformationForm.Location.X + SpanInformationForm.Width / 2 - MessageformForm.Width / 2, SpanInformationForm.Location.Y + SpanInformationForm.Height / 2 - MessageformForm.Height / 2)
                    End If
                    MessageformForm.Show()
                    MessageformForm.Refresh()
                    MessageformForm.lblMessage.Visible = True
                    ' This first DesignFormwork call runs with XCount at 1, set above, before the
                    ' prop-adding loop starts.
                    DesignFormwork()
                    ReDesign = 1
                    ' In each pass, every block is designed and AddProp is called for each block
                    ' that fails. The pass stops early once TooManySpans becomes 1.
                    While ReDesign = 1
                        ReDesign = 0
                        ' XCount is the loop counter here, so the current block number is set
                        ' before each DesignFormwork and AddProp call.
                        For XCount = 1 To NoofBlocks
                            DesignOK(XCount) = 1
                            DesignFormwork()
                            If DesignOK(XCount) = 0 Then
                                AddProp()
                                If TooManySpans = 1 Then
                                    Exit For
                                End If
                            End If
                        Next
                        Me.Refresh()
                        ' If any block still fails and TooManySpans is 0, the formwork is analysed
                        ' again and ReDesign is set to 1 for another pass. A pass where every
                        ' block passes ends the loop.
                        If TooManySpans = 0 Then
                            For XCount = 1 To NoofBlocks
                                If DesignOK(XCount) = 0 Then
                                    AnalyseFmwk()
                                    ReDesign = 1
                                    Exit For
                                End If
                            Next
                        End If
                    End While
                    ' Results are labelled and drawn only when the loop ended without TooManySpans
                    ' being set.
                    If TooManySpans = 0 Then
                        XCount = 1
                        Formwork = 1
                        Composite = 0
                        For Contin As Integer = 1 To NoofBlocks
                            If DesignOK(Contin) = 0 Then
                                Thismsg(Contin) = "Design NOT OK"
                            Else
                                Thismsg(Contin) = "Design OK"
                            End If
                        Next
                        DrawOutputFmwk()
                    End If
                End If
                ' On success, this form closes and the span form is hidden and closed through
                ' SpanInformationFormClosing. When TooManySpans is 1, this form closes and the
                ' span form is shown again.
                If TooManySpans = 0 Then
                    Me.Close()
                    SpanInformationForm.Visible = False
                    SpanInformationForm.SpanInformationFormClosing()
                Else
                    If TooManySpans = 1 Then
                        Me.Close()
                        SpanInformationForm.Visible = True
                    End If
                End If
                ' MessageformForm is set to Nothing after closing, so the next run creates a new
                ' message form and centres it again.
                MessageformForm.Close()
                MessageformForm = Nothing
                Me.Refresh()
            Else
                msg = MsgBox("Formwork information not complete. Go to Formwork Input", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            End If
        Else
            msg = MsgBox("Span information not complete. Go to Formwork Input", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
        End If
        Exit Sub

ErrHandler:    'Error has occurred.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub
    ''' <summary>
    ''' Fills the indexed control arrays by scanning the form's direct child controls. A name with a
    ''' known prefix is stored under its numeric suffix, so "_txtMaxDef_3" becomes txtMaxDef(3).
    ''' </summary>
    Private Sub GetIndices()

        On Error GoTo ErrHandler
        Dim Index As Integer = 1

        Dim txtFmwkDefLimit_Index As String = "_txtFmwkDefLimit_"
        Dim txtMaxDef_Index As String = "_txtMaxDef_"
        Dim txtConcDens_Index As String = "_txtConcDens_"
        Dim txtReoAllow_Index As String = "_txtReoAllow_"
        Dim txtStackdMat_Index As String = "_txtStackdMat_"
        Dim lblSpanNo_Index As String = "_lblSpanNo_"
        Dim lblSpanLength_Index As String = "_lblSpanLength_"
        Dim lblSlabDepth_Index As String = "_lblSlabDepth_"

        For Each ctrl As Control In Me.Controls
            If TypeOf (ctrl) Is System.Windows.Forms.TextBox Then
                ' The name must be longer than the prefix, so Substring(0, prefix length) cannot
                ' run past the end of a short name and a suffix remains to convert.
                If ctrl.Name.Length > txtFmwkDefLimit_Index.Length Then
                    If ctrl.Name.Substring(0, txtFmwkDefLimit_Index.Length) = txtFmwkDefLimit_Index Then
                        ' A suffix that is not a number makes CInt fail, and an index outside the
                        ' array bounds also raises an error. Either case goes to ErrHandler and
                        ' ends the scan early.
                        Index = CInt(ctrl.Name.Substring(txtFmwkDefLimit_Index.Length))
                        Me.txtFmwkDefLimit(Index) = CType(ctrl, System.Windows.Forms.TextBox)
                    End If
                End If
                If ctrl.Name.Length > txtMaxDef_Index.Length Then
                    If ctrl.Name.Substring(0, txtMaxDef_Index.Length) = txtMaxDef_Index Then
                        Index = CInt(ctrl.Name.Substring(txtMaxDef_Index.Length))
                        Me.txtMaxDef(Index) = CType(ctrl, System.Windows.Forms.TextBox)
                    End If
                End If
                If ctrl.Name.Length > txtReoAllow_Index.Length Then
                    If ctrl.Name.Substring(0, txtReoAllow_Index.Length) = txtReoAllow_Index Then
                        Index = CInt(ctrl.Name.Substring(txtReoAllow_Index.Length))
                        Me.txtReoAllow(Index) = CType(ctrl, System.Windows.Forms.TextBox)
                    End If
                End If
                If ctrl.Name.Length > txtConcDens_Index.Length Then
                    If ctrl.Name.Substring(0, txtConcDens_Index.Length) = txtConcDens_Index Then
                        Index = CInt(ctrl.Name.Substring(txtConcDens_Index.Length))
                        Me.txtConcDens(Index) = CType(ctrl, System.Windows.Forms.TextBox)
                    End If
                End If
                If ctrl.Name.Length > txtStackdMat_Index.Length Then
                    If ctrl.Name.Substring(0, txtStackdMat_Index.Length) = txtStackdMat_Index Then
                        Index = CInt(ctrl.Name.Substring(txtStackdMat_Index.Length))
                        Me.txtStackdMat(Index) = CType(ctrl, System.Windows.Forms.TextBox)
                    End If
                End If
            End If
            ' Labels are matched in the same way into lblSpanNo, lblSpanLength and lblSlabDepth.
            If TypeOf (ctrl) Is System.Windows.Forms.Label Then
                If ctrl.Name.Length > lblSpanNo_Index.Length Then
                    If ctrl.Name.Substring(0, lblSpanNo_Index.Length) = lblSpanNo_Index Then
                        Index = CInt(ctrl.Name.Substring(lblSpanNo_Index.Length))
                        Me.lblSpanNo(Index) = CType(ctrl, System.Windows.Forms.Label)
                    End If
                End If
                If ctrl.Name.Length > lblSpanLength_Index.Length Then
                    If ctrl.Name.Substring(0, lblSpanLength_Index.Length) = lblSpanLength_Index Then
                        Index = CInt(ctrl.Name.Substring(lblSpanLength_Index.Length))
                        Me.lblSpanLength(Index) = CType(ctrl, System.Windows.Forms.Label)
                    End If
                End If
                If ctrl.Name.Length > lblSlabDepth_Index.Length Then
                    If ctrl.Name.Substring(0, lblSlabDepth_Index.Length) = lblSlabDepth_Index Then
                        Index = CInt(ctrl.Name.Substring(lblSlabDepth_Index.Length))
                        Me.lblSlabDepth(Index) = CType(ctrl, System.Windows.Forms.Label)
                    End If
                End If
            End If
        Next
        Exit Sub

ErrHandler:   'Error has occurred.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub
    'cmbPondedConc IS COMBO BOX FOR PONDED CONC OPTION
    Private Sub cmbPondedConc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPondedConc.SelectedIndexChanged
        On Error GoTo ErrHandler
        Dim X As Short
        ' The selection is compared with the old ProvPonding before that value is overwritten.
        ' Index 1 while ProvPonding is 1, or index 0 while it is 0, means the option has changed.
        If ProvPonding = 1 And cmbPondedConc.SelectedIndex = 1 Then
            FmwkInputChanged = True
        End If
        If ProvPonding = 0 And cmbPondedConc.SelectedIndex = 0 Then
            FmwkInputChanged = True
        End If
        ' A changed option clears MoveProps and resets NoofBlocks to 0. The formwork calculation
        ' then takes its CalcNoofBlocks path instead of reusing the existing blocks.
        If MoveProps = True Then
            If ProvPonding = 1 And cmbPondedConc.SelectedIndex = 1 Then
                MoveProps = False
            End If
            If ProvPonding = 0 And cmbPondedConc.SelectedIndex = 0 Then
                MoveProps = False
            End If
            If MoveProps = False Then
                NoofBlocks = 0
            End If
        End If
        ' Index 0 maps to ProvPonding 1, and index 1 maps to ProvPonding 0.
        If cmbPondedConc.SelectedIndex = 0 Then
            ProvPonding = 1
        End If
        If cmbPondedConc.SelectedIndex = 1 Then
            ProvPonding = 0
        End If
        ' Default limits are filled in only when FormstartFmwkInfo is 1 and ExistingProjectFmwk is
        ' 0. "AS" sets span 1 alone to 240. "BS" sets every span to 130 and 30 with ponding, or to
        ' 180 and 20 without.
        If FormstartFmwkInfo = 1 And DesignStandard = "AS" And ExistingProjectFmwk = 0 Then
            txtFmwkDefLimit(1).Text = "240"
            FmwkDefLimit(1) = 240
        End If
        If FormstartFmwkInfo = 1 And DesignStandard = "BS" And ProvPonding = 1 And ExistingProjectFmwk = 0 Then
            For X = 1 To NoofSpans
                txtFmwkDefLimit(X).Text = "130"
                FmwkDefLimit(X) = 130
                txtMaxDef(X).Text = "30"
                MaxFmwkDef(X) = 30
            Next
        End If
        If FormstartFmwkInfo = 1 And DesignStandard = "BS" And ProvPonding = 0 And ExistingProjectFmwk = 0 Then
            For X = 1 To NoofSpans
                txtFmwkDefLimit(X).Text = "180"
                FmwkDefLimit(X) = 180
                txtMaxDef(X).Text = "20"
                MaxFmwkDef(X) = 20
            Next
        End If
        ' When any input has changed, the CompositeInput control is hidden and FmwkCalc is tinted
        ' Cornsilk.
        If FmwkInputChanged = True Or SpanInputChanged = True Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = Color.Cornsilk
        End If
        GoTo eventExit
ErrHandler: 'Error has occurred.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
eventExit:
    End Sub
    ''' <summary>
    ''' Works like the ponding handler. Index 0 maps to StackdMatPos 1 and index 1 to StackdMatPos
    ''' 2, and a change is detected against the old StackdMatPos before it is overwritten.
    ''' </summary>
    Private Sub cmbStackdMat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStackdMat.SelectedIndexChanged
        On Error GoTo ErrHandler
        If cmbStackdMat.SelectedIndex = 1 And StackdMatPos = 1 Then
            FmwkInputChanged = True
        End If
        If cmbStackdMat.SelectedIndex = 0 And StackdMatPos = 2 Then
            FmwkInputChanged = True
        End If
        ' A changed position clears MoveProps and sets NoofBlocks to 0, so the next formwork
        ' calculation recalculates the blocks.
        If MoveProps = True Then
            If cmbStackdMat.SelectedIndex = 1 And StackdMatPos = 1 Then
                MoveProps = False
            End If
            If cmbStackdMat.SelectedIndex = 0 And StackdMatPos = 2 Then
                MoveProps = False
            End If
            If MoveProps = False Then
                NoofBlocks = 0
            End If
        End If
        If cmbStackdMat.SelectedIndex = 0 Then
            StackdMatPos = 1
        End If
        If cmbStackdMat.SelectedIndex = 1 Then
            StackdMatPos = 2
        End If
        If FmwkInputChanged = True Or SpanInputChanged = True Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = Color.Cornsilk
        End If
        GoTo eventExit
ErrHandler: 'Error has occurred.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
eventExit:
    End Sub
End Class
