' Drives the formwork loading input form: on load it binds numbered textboxes and labels into
' per-span arrays by parsing their names, restores combo selections and frame visibility from
' shared project variables, and fills the per-span loading fields. Resize rescales every control
' by the ratio of the new size to the last recorded size. The analysis-option and concrete-density
' handlers write user edits back to the shared variables, set FmwkInputChanged, and clear
' MoveProps and NoofBlocks when a value differs from the stored one. Load has to run before those
' handlers because they index the arrays it fills. Runtime errors go to handlers that show the
' message and call SaveProject, except when the message is "Cancel was selected.".
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class FormworkInput
    Inherits System.Windows.Forms.Form

''' <summary>
''' Runs on every show of the form; FormstartFmwkInfo counts the shows, and a count of 1 for a
''' project that is not yet existing marks the first visit, which triggers the defaults below.
''' </summary>
Public Sub FormworkInput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    On Error GoTo ErrHand

   Dim msg As String
    ' The baseline size is seeded with the design size, so the first Resize computes its ratios
    ' against 655 by 801.
    formHeight = 655
   formWidth = 801
   msg = ""

        ' Only the AS standard loads a logo; for any other standard msg stays empty and the
        ' picture box is left as designed.
        If DesignStandard = "AS" Then
            msg = IO.Path.Combine(My.Application.Info.DirectoryPath, "logoas.bmp")
        Else
        End If
        If msg <> "" Then PictLogo.Image = System.Drawing.Bitmap.FromFile(msg)


    msg = "Licensed to " & UserName & " of " & tCompanyName
    StatusLabelFmwk.Text = msg
    ' A project counts as existing for this form only when it was loaded and span 1 already has a
    ' concrete density, so a loaded project with no density yet gets new-project defaults.
    If ExistingProject = 1 And ConcDens(1) > 0 Then
        ExistingProjectFmwk = 1
    Else
        ExistingProjectFmwk = 0
    End If
    If ExistingProjectFmwk = 0 And FormstartFmwkInfo = 0 Then
        FormstartFmwkInfo = 0
    End If
    FntSize = 0

    Picture1.SizeMode = PictureBoxSizeMode.AutoSize

    ' A fresh formwork entry resets the show counter and the No...Change flags, which re-enables
    ' span 1 copying its values to the other spans.
    If NewFmwkInfo = 1 Then
        FormstartFmwkInfo = 0
        NoRibDefLimitChange = 0
        NoRibMaxDefChange = 0
        NoConcDensChange = 0
        NoReoAllowChange = 0
        NoStackMatChange = 0
    End If
    FormstartFmwkInfo = FormstartFmwkInfo + 1

    Dim TextboxBaseNameFmwkDefLimit As String
    Dim TextboxBaseNameMaxDef As String
    Dim TextboxBaseNameConcDens As String
    Dim TextboxBaseNameStackdMat As String
    Dim TextboxBaseNameReoAllow As String
    Dim LabelBaseNameSpanNo As String
    Dim LabelBaseNameSpanLength As String
    Dim LabelBaseNameSlabDepth As String
    Dim TextboxNo As Integer
    Dim I As Short
    TextboxBaseNameFmwkDefLimit = "_txtFmwkDefLimit_"
    TextboxBaseNameMaxDef = "_txtMaxDef_"
    TextboxBaseNameConcDens = "_txtConcDens_"
    TextboxBaseNameStackdMat = "_txtStackdMat_"
    TextboxBaseNameReoAllow = "_txtReoAllow_"
    LabelBaseNameSpanNo = "_LblSpanNo_"
    LabelBaseNameSpanLength = "_lblSpanLength_"
    LabelBaseNameSlabDepth = "_lblSlabDepth_"

    ' Binds designer controls into indexed arrays by name: for "_txtConcDens_3" the prefix is 13
    ' characters, the remainder "3" converts implicitly to 3 under Option Strict Off, and the box
    ' is stored at txtConcDens(3); a non-numeric suffix raises an error caught by ErrHand.
    For Each eachControl As Control In Me.Controls
        'Identify the controls by their name
        If TypeOf eachControl Is TextBox Then
            If eachControl.Name.Length > TextboxBaseNameFmwkDefLimit.Length Then
                If eachControl.Name.Substring(0, TextboxBaseNameFmwkDefLimit.Length) = TextboxBaseNameFmwkDefLimit Then
                        TextboxNo = eachControl.Name.Substring(TextboxBaseNameFmwkDefLimit.Length, eachControl.Name.Length - TextboxBaseNameFmwkDefLimit.Length)
                        txtFmwkDefLimit(TextboxNo) = eachControl
                    End If
            End If
            If eachControl.Name.Length > TextboxBaseNameMaxDef.Length Then
                If eachControl.Name.Substring(0, TextboxBaseNameMaxDef.Length) = TextboxBaseNameMaxDef Then
                        TextboxNo = eachControl.Name.Substring(TextboxBaseNameMaxDef.Length, eachControl.Name.Length - TextboxBaseNameMaxDef.Length)
                        txtMaxDef(TextboxNo) = eachControl
                    End If
            End If
            If eachControl.Name.Length > TextboxBaseNameConcDens.Length Then
                If eachControl.Name.Substring(0, TextboxBaseNameConcDens.Length) = TextboxBaseNameConcDens Then
                        TextboxNo = eachControl.Name.Substring(TextboxBaseNameConcDens.Length, eachControl.Name.Length - TextboxBaseNameConcDens.Length)
                        txtConcDens(TextboxNo) = eachControl
                    End If
            End If
            If eachControl.Name.Length > TextboxBaseNameStackdMat.Length Then
                If eachControl.Name.Substring(0, TextboxBaseNameStackdMat.Length) = TextboxBaseNameStackdMat Then
                        TextboxNo = eachControl.Name.Substring(TextboxBaseNameStackdMat.Length, eachControl.Name.Length - TextboxBaseNameStackdMat.Length)
                        txtStackdMat(TextboxNo) = eachControl
                    End If
            End If
            If eachControl.Name.Length > TextboxBaseNameReoAllow.Length Then
                If eachControl.Name.Substring(0, TextboxBaseNameReoAllow.Length) = TextboxBaseNameReoAllow Then
                        TextboxNo = eachControl.Name.Substring(TextboxBaseNameReoAllow.Length, eachControl.Name.Length - TextboxBaseNameReoAllow.Length)
                        txtReoAllow(TextboxNo) = eachControl
                End If
            End If
        End If
            'Identify the controls by their name
        If TypeOf eachControl Is Label Then
            If eachControl.Name.Length > LabelBaseNameSpanNo.Length Then
                If eachControl.Name.Substring(0, LabelBaseNameSpanNo.Length) = LabelBaseNameSpanNo Then
                        TextboxNo = eachControl.Name.Substring(LabelBaseNameSpanNo.Length, eachControl.Name.Length - LabelBaseNameSpanNo.Length)
                        lblSpanNo(TextboxNo) = eachControl
                    End If
            End If
            If eachControl.Name.Length > LabelBaseNameSpanLength.Length Then
                If eachControl.Name.Substring(0, LabelBaseNameSpanLength.Length) = LabelBaseNameSpanLength Then
                        TextboxNo = eachControl.Name.Substring(LabelBaseNameSpanLength.Length, eachControl.Name.Length - LabelBaseNameSpanLength.Length)
                        lblSpanLength(TextboxNo) = eachControl
                    End If
            End If
            If eachControl.Name.Length > LabelBaseNameSlabDepth.Length Then
                If eachControl.Name.Substring(0, LabelBaseNameSlabDepth.Length) = LabelBaseNameSlabDepth Then
                        TextboxNo = eachControl.Name.Substring(LabelBaseNameSlabDepth.Length, eachControl.Name.Length - LabelBaseNameSlabDepth.Length)
                        lblSlabDepth(TextboxNo) = eachControl
                    End If
            End If
        End If
    Next

    ' Unsaved formwork or span edits hide the composite input and highlight the calculate control,
    ' so the user has to recalculate first.
    If FmwkInputChanged Or SpanInputChanged Then
        CompositeInput.Visible = False
        FmwkCalc.BackColor = System.Drawing.Color.Cornsilk
    End If
    If Not FmwkInputChanged And Not SpanInputChanged And CompositeInput.Visible Then
        CompositeInput.BackColor = System.Drawing.Color.Cornsilk
    End If

    ' Index 0 means WetConcRes 1; the combo reflects the value from before the BMT 0.75 reset on
    ' the next lines.
    If WetConcRes = 1 Then
        cmbWetConc.SelectedIndex = 0
    Else
        cmbWetConc.SelectedIndex = 1
    End If

    If BMT = 0.75 Then
         WetConcRes = 0
        End If

     If HPPlusExtra = 0 Then
        IntEndContinuity = 0
    End If

    lblProjectName.Text = ProjectName

    ' On the first visit to a new project, propping defaults to off; when propping is on and no
    ' bearer width is set, it defaults to 50.
    If FormstartFmwkInfo = 1 And ExistingProjectFmwk = 0 Then
        ProvProp = 0
    End If
    If ProvProp = 1 And PropWidth = 0 Then
        PropWidth = 50
    End If
    ' cmbAddProp index 0 is yes and index 1 is no; Select(0, 0) removes the text highlight the
    ' selection leaves.
    If ProvProp = 1 Then
        cmbAddProp.SelectedIndex = 0
    End If
    If ProvProp = 0 Then
            cmbAddProp.SelectedIndex = 1
        End If
        cmbAddProp.Select(0, 0)


    If ProvProp = 1 Then
        frmPropType.Visible = True
    End If
    If ProvProp = 0 Then
        frmPropType.Visible = False
    End If
    If ProvProp = 1 Then
        cmbPropSpacing.Visible = True
        lblPropSpacing.Visible = True
        FrmHPPlusExtra.Visible = False
    End If

    ' For an unpropped steel frame the extra-support frame is hidden unless the
    ' BMT/RibAttach/HPPlusExtra condition holds; in that case PropSpacing is forced to 4, which
    ' later selects cmbPansFixed index 1.
    If ProvProp = 0 Then
            If FrameType = "Concrete" Or FrameType = "Other" Then
                FrmHPPlusExtra.Visible = False
            End If
            If FrameType = "Steel" Then
                If BMT > 0.75 And (RibAttach = 0 Or (RibAttach = 1 And (HPPlusExtra = 1 Or IntEndContinuity = 1))) Or BMT <= 0.75 And (HPPlusExtra = 1 Or IntEndContinuity = 1) Then
                FrmHPPlusExtra.Visible = True
            Else
                FrmHPPlusExtra.Visible = False
                    PropSpacing = 4

                End If
            End If
        End If

    ' PropType 1, 2 and 3 map to combo indexes 0, 1 and 2.
    If ProvProp = 1 And PropType = 1 Then
        cmbPropType.SelectedIndex = 0
    End If
    If ProvProp = 1 And PropType = 2 Then
        cmbPropType.SelectedIndex = 1
    End If
    If ProvProp = 1 And PropType = 3 Then
        cmbPropType.SelectedIndex = 2
    End If

    ' Unless propping uses PropType 2, only a steel frame with PropSpacing 3, BMT above 0.75 and
    ' RibAttach 0 keeps the wet-concrete controls; every other case hides them.
    If ProvProp = 1 And PropType = 2 Then
    Else
        If FrameType = "Steel" And PropSpacing = 3 And BMT > 0.75 And RibAttach = 0 Then
            FrmHPPlusExtra.Visible = True
        Else
            If ProvProp = 0 Then FrmHPPlusExtra.Visible = True
            lblWetConc.Visible = False
            cmbWetConc.Visible = False
        End If

    End If

    ' Frame-width codes depend on the prop type: for PropType 2 the codes 1 to 4 give indexes 0 to
    ' 3, and for PropType 3 the codes 7 and 8 give indexes 0 and 1.
    If PropType = 2 And PropFrameWidth = 1 Then
        cmbFrameWidth.SelectedIndex = 0
    End If

    If PropType = 2 And PropFrameWidth = 2 Then
        cmbFrameWidth.SelectedIndex = 1
    End If

    If PropType = 2 And PropFrameWidth = 3 Then
        cmbFrameWidth.SelectedIndex = 2
    End If

    If PropType = 2 And PropFrameWidth = 4 Then
        cmbFrameWidth.SelectedIndex = 3
    End If

    If PropType = 3 And PropFrameWidth = 7 Then
        cmbFrameWidth.SelectedIndex = 0
    End If
    If PropType = 3 And PropFrameWidth = 8 Then
        cmbFrameWidth.SelectedIndex = 1
    End If

    ' Spacing codes 1 and 2 drive cmbPropSpacing, while 3 and 4 drive cmbPansFixed instead.
    If PropSpacing = 1 Then cmbPropSpacing.SelectedIndex = 0
    If PropSpacing = 2 Then cmbPropSpacing.SelectedIndex = 1
    If PropSpacing = 3 Then cmbPansFixed.SelectedIndex = 0
    If PropSpacing = 4 Then cmbPansFixed.SelectedIndex = 1

    ' On the first visit to a new project, ponding defaults to on.
    If FormstartFmwkInfo = 1 And ExistingProjectFmwk = 0 Then
        ProvPonding = 1
    End If
    If ProvPonding = 1 Then
        cmbPondedConc.SelectedIndex = 0
    End If
    If ProvPonding = 0 Then
        cmbPondedConc.SelectedIndex = 1
    End If
    If StackdMatPos = 1 Then
        cmbStackdMat.SelectedIndex = 0
    End If
    If StackdMatPos = 2 Then
        cmbStackdMat.SelectedIndex = 1
    End If
    ' Only the widths 50, 75, 100 and 150 have a combo entry; any other value leaves the combo's
    ' selection as it is.
    If PropWidth = 50 Then
        cmbBearerWidth.SelectedIndex = 0
    End If
    If PropWidth = 75 Then
        cmbBearerWidth.SelectedIndex = 1
    End If
    If PropWidth = 100 Then
        cmbBearerWidth.SelectedIndex = 2
    End If
    If PropWidth = 150 Then
        cmbBearerWidth.SelectedIndex = 3
    End If
    'Analysis Option
    If DesignStandard = "BS" Then
            ' Under BS the labels change wording, lblLoadInfo grows by 30 percent, and the
            ' analysis-option frame and maximum-deflection boxes are shown.
            lblReoAllow.Text = "Allowance for reinf weight (kg/m3)"
            lblLoadInfo.Width = lblLoadInfo.Width * 1.3
            lblLoadInfo.Text = "LOADING AND ANALYSIS INFORMATION"
        frmAnalysisOption.Visible = True
        ' And binds tighter than Or, so this reads as (first visit of a new project) Or (no option
        ' stored), and both cases default to option 1.
        If FormstartFmwkInfo = 1 And ExistingProjectFmwk = 0 Or AnalysisOpt = 0 Then
            AnalysisOpt = 1

        End If
        If AnalysisOpt = 1 Then _optAnalysis_1.Checked = True
        If AnalysisOpt = 2 Then _optAnalysis_2.Checked = True

        lblStackdMat.Text = "Storage loads (kPa)"
        lblMaxDef.Visible = True
        For I = 1 To NoofSpans
            txtMaxDef(I).Visible = True
        Next
    Else
        frmAnalysisOption.Visible = False
        lblStackdMat.Text = "Stacked material load (kPa)"
        lblMaxDef.Visible = False
        For I = 1 To NoofSpans
            txtMaxDef(I).Visible = False
        Next
    End If



    ' Each span's labels show its length and depth; its textboxes are filled from stored values
    ' only on a revisit or for an existing project. A span whose FmwkDefLimit is 0 falls back to
    ' span 1's values, so span 3 with FmwkDefLimit(3) = 0 shows span 1's figures.
    For I = 1 To NoofSpans
        lblSpanNo(I).Visible = True
        lblSpanLength(I).Visible = True
        lblSpanLength(I).Text = CStr(SpanLength(I))
        lblSlabDepth(I).Visible = True
        lblSlabDepth(I).Text = CStr(SlabDepth(I))
        txtFmwkDefLimit(I).Visible = True
        txtConcDens(I).Visible = True
        txtReoAllow(I).Visible = True
        txtStackdMat(I).Visible = True
        If FormstartFmwkInfo > 1 Or ExistingProjectFmwk = 1 Then
            If FmwkDefLimit(I) > 0 Then
                txtFmwkDefLimit(I).Text = FmwkDefLimit(I)
                If DesignStandard = "BS" Then txtMaxDef(I).Text = CStr(MaxFmwkDef(I))

                txtConcDens(I).Text = CStr(ConcDens(I))
                txtReoAllow(I).Text = CStr(ReoAllow(I))
                txtStackdMat(I).Text = CStr(StackdMat(I))
            Else
                txtFmwkDefLimit(I).Text = CStr(FmwkDefLimit(1))
                If DesignStandard = "BS" Then txtMaxDef(I).Text = CStr(MaxFmwkDef(1))
                txtConcDens(I).Text = CStr(ConcDens(1))
                txtReoAllow(I).Text = CStr(ReoAllow(1))
                txtStackdMat(I).Text = CStr(StackdMat(1))
            End If
        End If

    Next I
    ' First-visit defaults go into span 1 only. Setting "2400" fires txtConcDens_TextChanged,
    ' which, with NoConcDensChange 0, copies the value to spans 2 to NoofSpans and then locks
    ' further copying.
    If FormstartFmwkInfo = 1 And ExistingProjectFmwk = 0 Then
        txtConcDens(1).Text = "2400"
    End If
    If FormstartFmwkInfo = 1 And ExistingProjectFmwk = 0 Then
        txtReoAllow(1).Text = "50"
    End If
    If FormstartFmwkInfo = 1 And ExistingProjectFmwk = 0 Then
        If DesignStandard = "AS" Then
            txtStackdMat(1).Text = "4"
        Else
            txtStackdMat(1).Text = CStr(0)
        End If
    End If

    ' For an existing project with densities, the flags are locked so that editing span 1 no
    ' longer overwrites the other spans.
    If ExistingProjectFmwk = 1 Then
        If ConcDens(1) > 0 Then
            NoRibDefLimitChange = 1
            NoRibMaxDefChange = 1
            NoConcDensChange = 1
            NoReoAllowChange = 1
            NoStackMatChange = 1
        End If
    End If

    ' For a steel frame with IntEndContinuity set, the frame is shown with combo index 0;
    ' otherwise the HP controls appear only when HPPlusExtra is 1, PropSpacing is 3 and there is
    ' no propping, and continuity is cleared. Non-steel frames hide the frame and clear
    ' continuity.
    If FrameType = "Steel" Then
            lblPropInfo.Width = lblPropInfo.Width * 1
        lblPropInfo.Text = "PROPPING, FIXING AND DESIGN INFORMATION"
        If IntEndContinuity = 1 Then
            FrmHPPlusExtra.Visible = True
            cmbHPPlusExtra.SelectedIndex = 0
            IntEndContinuity = 1
        Else
            If HPPlusExtra = 1 And PropSpacing = 3 And ProvProp = 0 Then

                FrmHPPlusExtra.Visible = True
                lblHPPlusExtra.Visible = True
                cmbHPPlusExtra.Visible = True
            Else
                If ProvProp = 0 Then FrmHPPlusExtra.Visible = True
                lblHPPlusExtra.Visible = False
                cmbHPPlusExtra.Visible = False
            End If
            cmbHPPlusExtra.SelectedIndex = 1
            IntEndContinuity = 0
        End If
    Else

        FrmHPPlusExtra.Visible = False
        IntEndContinuity = 0
    End If

    ' Restores the saved window state; a saved height or width of 0 keeps the designer's size for
    ' that dimension.
    If FmwkInputMaximised Then 'Input screen was maximised on close
        Me.WindowState = FormWindowState.Maximized
    Else 'Application not maximised
        If FmwkFormHeight > 0 Then 'Set form dimensions
            Me.Height = FmwkFormHeight
        End If

        If FmwkFormWidth > 0 Then
            Me.Width = FmwkFormWidth
        End If
    End If

    Me.Refresh()
    Exit Sub

' An error whose text is "Cancel was selected." exits quietly; any other error shows its text and
' a notice, then saves the project, and the rest of the load is skipped.
ErrHand:
    If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
    MsgBox(ErrorToString(Err.Number))
    MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
    SaveProject()

End Sub

''' <summary>
''' Ratios are taken against the last recorded size, which is then replaced, so each call scales
''' incrementally: a width going from 801 to 1001.25 gives xRatio 1.25.
''' </summary>
Private Sub FormworkInput_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

    ' This is a single-line nested If, so it exits only when initialisation is not under way and a
    ' stored dimension is 0, which would otherwise divide by zero.
    If Not InitializeFormworkInput Then If formHeight = 0 Or formWidth = 0 Then Exit Sub
    Dim xRatio As Double
    Dim yRatio As Double
    yRatio = Me.Height / formHeight
    xRatio = Me.Width / formWidth
    Call ScaleControls(Me, xRatio, yRatio)
    formHeight = Me.Height
    formWidth = Me.Width
End Sub

Private Sub optAnalysis_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optAnalysis_1.CheckedChanged, _optAnalysis_2.CheckedChanged
    ' Both radio buttons share this handler, and unchecking one also fires CheckedChanged; acting
    ' only for the checked sender handles each switch exactly once.
    If eventSender.Checked Then
        On Error GoTo ErrHand
        ' The stored option is compared with the new radio state before it is overwritten, so a
        ' real switch marks the input as changed.
        If AnalysisOpt = 1 And Not _optAnalysis_1.Checked Then
            FmwkInputChanged = True
        End If

        If AnalysisOpt = 2 And Not _optAnalysis_2.Checked Then
            FmwkInputChanged = True
        End If

        ' Switching the analysis option clears MoveProps, and clearing it resets NoofBlocks to 0.
        If MoveProps = True Then
            If _optAnalysis_2.Checked And AnalysisOpt = 1 Then
                MoveProps = False
            End If

            If _optAnalysis_1.Checked And AnalysisOpt = 2 Then
                MoveProps = False
            End If

            If MoveProps = False Then
                NoofBlocks = 0
            End If

        End If

        ' The stored option is updated only after the comparisons above, which need the old value.
        If _optAnalysis_1.Checked Then
            AnalysisOpt = 1
        End If

        If _optAnalysis_2.Checked Then
            AnalysisOpt = 2
        End If

        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End If
End Sub



    ''' <summary>
    ''' Handles all ten density boxes on every keystroke; the span index is parsed from the sender's
    ''' name in the same way as in Load.
    ''' </summary>
    Private Sub txtConcDens_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtConcDens_10.TextChanged, _txtConcDens_9.TextChanged, _txtConcDens_8.TextChanged, _txtConcDens_7.TextChanged, _txtConcDens_6.TextChanged, _txtConcDens_5.TextChanged, _txtConcDens_4.TextChanged, _txtConcDens_3.TextChanged, _txtConcDens_2.TextChanged, _txtConcDens_1.TextChanged
    Dim TextboxBaseName As String
    Dim TextboxNo As Short
    Dim I As Short
    TextboxBaseName = "_txtConcDens_"
    TextboxNo = eventSender.name.substring(TextboxBaseName.Length, eventSender.name.length - TextboxBaseName.Length)
    On Error GoTo ErrHand
    ' Empty text sets the span's density to 0 (the Else branch); clearing a box from this handler
    ' re-enters it through that branch.
    If Len(txtConcDens(TextboxNo).Text) > 0 Then
        ' A lone minus sign, typed as the start of a negative number, gets its own message before
        ' the numeric check.
        If txtConcDens(TextboxNo).Text = "-" Then
            msg = CStr(MsgBox("Value must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™"))
            txtConcDens(TextboxNo).Text = ""
            FmwkInputChanged = True
            txtConcDens(TextboxNo).Focus()
            ' When span 1 is cleared while copying is still unlocked, the other spans are cleared
            ' too, so no stale copies remain.
            If TextboxNo = 1 And NoConcDensChange = 0 Then
                FmwkInputChanged = True
                For I = 2 To NoofSpans
                    txtConcDens(I).Text = ""
                Next I
            End If

        ElseIf Not IsNumeric(txtConcDens(TextboxNo).Text) Then
            msg = CStr(MsgBox("Value must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™"))
            txtConcDens(TextboxNo).Text = ""
            FmwkInputChanged = True
            txtConcDens(TextboxNo).Focus()
            If TextboxNo = 1 And NoConcDensChange = 0 Then
                FmwkInputChanged = True
                For I = 2 To NoofSpans
                    txtConcDens(I).Text = ""
                Next I
            End If

        ElseIf Len(txtConcDens(TextboxNo).Text) > 3 Then

            ' Values are processed only after more than 3 characters: typing "2", "24" and "240"
            ' does nothing, and "2400" is then checked.
            If MoveProps = True Then

                ' A density that differs from the stored one makes the moved-prop layout invalid,
                ' so the block count is reset.
                If CDbl(txtConcDens(TextboxNo).Text) <> ConcDens(TextboxNo) Then
                    MoveProps = False
                End If
                If MoveProps = False Then
                    NoofBlocks = 0
                    FmwkInputChanged = True
                End If
            End If

            If ConcDens(TextboxNo) <> CSng(txtConcDens(TextboxNo).Text) Then
                FmwkInputChanged = True
            End If
            ' CShort rounds to a whole number, so "2400.6" is stored as 2401.
            ConcDens(TextboxNo) = CShort(txtConcDens(TextboxNo).Text)

            ' The accepted range is 1800 to 2500 inclusive. The first valid entry in span 1 of a
            ' new project copies to every other span (each assignment re-runs this handler for
            ' that box) and sets NoConcDensChange, so later span-1 edits stay local.
            If ConcDens(TextboxNo) >= 1800 And ConcDens(TextboxNo) <= 2500 Then
                If TextboxNo = 1 And NoConcDensChange = 0 And ExistingProjectFmwk = 0 Then
                    FmwkInputChanged = True
                    For I = 2 To NoofSpans
                        ConcDens(I) = CShort(txtConcDens(1).Text)
                        txtConcDens(I).Text = txtConcDens(1).Text
                    Next I
                    NoConcDensChange = 1
                End If
            Else
                ' An out-of-range value such as 3000 is rejected and the box cleared, which
                ' re-enters the handler and sets that span's density to 0.
                msg = CStr(MsgBox("Value must be between 1800 and 2500", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™"))
                txtConcDens(TextboxNo).Text = ""
                FmwkInputChanged = True
                txtConcDens(TextboxNo).Focus()
                If TextboxNo = 1 And NoConcDensChange = 0 Then
                    For I = 2 To NoofSpans
                        txtConcDens(I).Text = ""
                    Next I
                End If
            End If
        End If
    Else
        ConcDens(TextboxNo) = 0
        If TextboxNo = 1 And NoConcDensChange = 0 Then
            FmwkInputChanged = True
            For I = 2 To NoofSpans
                txtConcDens(I).Text = ""
            Next I
        End If
    End If

    ' This is the same pending-change check as in Load, so an edit immediately hides the composite
    ' input.
    If FmwkInputChanged Or SpanInputChanged Then
        CompositeInput.Visible = False
        FmwkCalc.BackColor = System.Drawing.Color.Cornsilk
    End If
    Exit Sub

' Handled the same way as in Load: a cancel message exits, and any other error is shown and then
' the project is saved.
ErrHand:
    If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
    MsgBox(ErrorToString(Err.Number))
    MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
    SaveProject()

End Sub
End Class
