' Sets up the reinforcement input form when it loads, from shared project state (span count, span
' lengths, slab depths, support widths, design standard and stored reinforcement values). The load
' handler first finds the numbered text boxes and labels by name and files each under its index in
' matching control collections. It then resets stored values that exceed the current geometry and
' decides whether reinforcement from an existing project should be shown. Next it shows one row
' per support or span and fills the boxes from the stored arrays. Last, it adapts labels and
' layout to the design standard, restores the window size, and saves the project if an error
' occurs.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class ReoInput
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs once per form instance. It reads module-level arrays indexed from 1 (spans) or 2
    ''' (supports), and it can write to them: it resets out-of-range values, copies values into
    ''' blank entries and zeroes areas that are hidden.
    ''' </summary>
    Public Sub ReoInput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim sLogo As String
        Dim sStatusLabelReoInp As String
        Dim txtNegReoAreaName As String
        Dim txtNegReoStrengthName As String
        Dim txtDuctilityClassName As String
        Dim txtNegReoCentreName As String
        Dim txtNegReoEffLHSName As String
        Dim txtNegReoEffRHSName As String
        Dim txtTopDefReoAreaName As String
        Dim txtTopDefReoCentreName As String
        Dim txtFERAreaName As String
        Dim txtFERStrengthName As String
        Dim txtPosReoAreaName As String
        Dim txtPosReoStrengthName As String
        Dim txtPosReoDuctilityName As String
        Dim txtPosReoEffDepthName As String
        Dim txtPosReoEffLHSName As String
        Dim txtPosReoEffRHSName As String
        Dim lblSpanNoName As String
        Dim lblSpanLengthName As String
        Dim lblSlabDepthName As String
        Dim lblSupportNoName As String


        ' Each direct child of the form is visited once in the loop below to build the indexed
        ' control collections.
        Dim ctl As Control
        toolItemClosed = False
        ' Any runtime error from here on, such as a missing logo file or a control name whose
        ' suffix is not numeric, jumps to Err_Handler at the end of the method.
        On Error GoTo Err_Handler
        ' The minimum size is also stored in formHeight and formWidth, so other code that reads
        ' those variables works from the same 801 by 735 base.
        Me.MinimumSize = New Size(801, 735)
        formHeight = 735
        formWidth = 801
        ' The logo bitmap is picked by design standard. Any value other than "AS" loads the second
        ' file, and it must be in the application folder or FromFile raises an error.
        If DesignStandard = "AS" Then
            sLogo = IO.Path.Combine(My.Application.Info.DirectoryPath, "logoas.bmp")
        Else
            sLogo = IO.Path.Combine(My.Application.Info.DirectoryPath, "logobs.bmp")
        End If
        Me.PictLogo.Image = System.Drawing.Bitmap.FromFile(sLogo)
        ' sLogo is reused here to hold the licence text, which goes to the status label after the
        ' control scan.
        sLogo = "Licensed to " & UserName & " of " & tCompanyName
        ' Each of these prefixes ends in an underscore and is followed in the control's name by
        ' its index. For example, a text box named "_txtNegReoArea_3" has the 15-character prefix
        ' "_txtNegReoArea_", which leaves "3", so it is stored as txtNegReoArea.Item(3).
        txtNegReoAreaName = "_txtNegReoArea_"
        txtNegReoStrengthName = "_txtNegReoStrength_"
        txtDuctilityClassName = "_txtDuctilityClass_"
        txtNegReoCentreName = "_txtNegReoCentre_"
        txtNegReoEffLHSName = "_txtNegReoEffLHS_"
        txtNegReoEffRHSName = "_txtNegReoEffRHS_"
        txtTopDefReoAreaName = "_txtTopDefReoArea_"
        txtTopDefReoCentreName = "_txtTopDefReoCentre_"
        txtFERAreaName = "_txtFERArea_"
        txtFERStrengthName = "_txtFERStrength_"
        txtPosReoAreaName = "_txtPosReoArea_"
        txtPosReoStrengthName = "_txtPosReoStrength_"
        txtPosReoDuctilityName = "_txtPosReoDuctility_"
        txtPosReoEffDepthName = "_txtPosReoEffDepth_"
        txtPosReoEffLHSName = "_txtPosReoEffLHS_"
        txtPosReoEffRHSName = "_txtPosReoEffRHS_"
        lblSpanNoName = "_lblSpanNo_"
        lblSpanLengthName = "_lblSpanLength_"
        lblSlabDepthName = "_lblSlabDepth_"
        lblSupportNoName = "_lblSupportNo_"
        ' Form.Controls holds only the form's direct children, so an indexed control placed inside
        ' a panel or group box would not be found here and its collection entry would stay empty.
        For Each ctl In Me.Controls
            If TypeOf ctl Is TextBox Then
                ' The name must be strictly longer than the prefix, so that Substring(0, prefix
                ' length) cannot fail and at least one character is left for the index.
                If ctl.Name.Length > txtNegReoAreaName.Length Then
                    If ctl.Name.Substring(0, txtNegReoAreaName.Length) = txtNegReoAreaName Then
                        ' CInt of the text after the prefix becomes the index. A suffix that is
                        ' not numeric raises an error and sends control to Err_Handler, which
                        ' stops the scan part-way.
                        i = CInt(ctl.Name.Substring(txtNegReoAreaName.Length, ctl.Name.Length - txtNegReoAreaName.Length))
                        txtNegReoArea.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtNegReoStrengthName.Length = True Then
                    If ctl.Name.Substring(0, txtNegReoStrengthName.Length) = txtNegReoStrengthName = True Then
                        i = CInt(ctl.Name.Substring(txtNegReoStrengthName.Length, ctl.Name.Length - txtNegReoStrengthName.Length))
                        txtNegReoStrength.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtNegReoCentreName.Length = True Then
                    If ctl.Name.Substring(0, txtNegReoCentreName.Length) = txtNegReoCentreName = True Then
                        i = CInt(ctl.Name.Substring(txtNegReoCentreName.Length, ctl.Name.Length - txtNegReoCentreName.Length))
                        txtNegReoCentre.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtNegReoEffLHSName.Length = True Then
                    If ctl.Name.Substring(0, txtNegReoEffLHSName.Length) = txtNegReoEffLHSName = True Then
                        i = CInt(ctl.Name.Substring(txtNegReoEffLHSName.Length, ctl.Name.Length - txtNegReoEffLHSName.Length))
                        txtNegReoEffLHS.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtNegReoEffRHSName.Length = True Then
                    If ctl.Name.Substring(0, txtNegReoEffRHSName.Length) = txtNegReoEffRHSName = True Then
                        i = CInt(ctl.Name.Substring(txtNegReoEffRHSName.Length, ctl.Name.Length - txtNegReoEffRHSName.Length))
                        txtNegReoEffRHS.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtDuctilityClassName.Length = True Then
                    If ctl.Name.Substring(0, txtDuctilityClassName.Length) = txtDuctilityClassName = True Then
                        i = CInt(ctl.Name.Substring(txtDuctilityClassName.Length, ctl.Name.Length - txtDuctilityClassName.Length))
                        txtDuctilityClass.Item(i) = ctl
                    End If
                End If

                ' The remaining blocks follow the same prefix, then index, then store pattern.
                ' Because every prefix ends in "_", one prefix cannot match a name that belongs to
                ' another.
                If ctl.Name.Length > txtTopDefReoAreaName.Length Then
                    If ctl.Name.Substring(0, txtTopDefReoAreaName.Length) = txtTopDefReoAreaName Then
                        i = CInt(ctl.Name.Substring(txtTopDefReoAreaName.Length, ctl.Name.Length - txtTopDefReoAreaName.Length))
                        txtTopDefReoArea.Item(i) = ctl
                    End If
                End If

                If ctl.Name.Length > txtTopDefReoCentreName.Length Then
                    If ctl.Name.Substring(0, txtTopDefReoCentreName.Length) = txtTopDefReoCentreName Then
                        i = CInt(ctl.Name.Substring(txtTopDefReoCentreName.Length, ctl.Name.Length - txtTopDefReoCentreName.Length))
                        txtTopDefReoCentre.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtFERAreaName.Length Then
                    If ctl.Name.Substring(0, txtFERAreaName.Length) = txtFERAreaName Then
                        i = CInt(ctl.Name.Substring(txtFERAreaName.Length, ctl.Name.Length - txtFERAreaName.Length))
                        txtFERArea.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtFERStrengthName.Length = True Then
                    If ctl.Name.Substring(0, txtFERStrengthName.Length) = txtFERStrengthName = True Then
                        i = CInt(ctl.Name.Substring(txtFERStrengthName.Length, ctl.Name.Length - txtFERStrengthName.Length))
                        txtFERStrength.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtPosReoStrengthName.Length = True Then
                    If ctl.Name.Substring(0, txtPosReoStrengthName.Length) = txtPosReoStrengthName = True Then
                        i = CInt(ctl.Name.Substring(txtPosReoStrengthName.Length, ctl.Name.Length - txtPosReoStrengthName.Length))
                        txtPosReoStrength.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtPosReoAreaName.Length Then
                    If ctl.Name.Substring(0, txtPosReoAreaName.Length) = txtPosReoAreaName Then
                        i = CInt(ctl.Name.Substring(txtPosReoAreaName.Length, ctl.Name.Length - txtPosReoAreaName.Length))
                        txtPosReoArea.Item(i) = ctl
                    End If
                End If

                If ctl.Name.Length > txtPosReoEffDepthName.Length = True Then
                    If ctl.Name.Substring(0, txtPosReoEffDepthName.Length) = txtPosReoEffDepthName = True Then
                        i = CInt(ctl.Name.Substring(txtPosReoEffDepthName.Length, ctl.Name.Length - txtPosReoEffDepthName.Length))
                        txtPosReoEffDepth.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtPosReoDuctilityName.Length = True Then
                    If ctl.Name.Substring(0, txtPosReoDuctilityName.Length) = txtPosReoDuctilityName = True Then
                        i = CInt(ctl.Name.Substring(txtPosReoDuctilityName.Length, ctl.Name.Length - txtPosReoDuctilityName.Length))
                        txtPosReoDuctility.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtPosReoEffLHSName.Length = True Then
                    If ctl.Name.Substring(0, txtPosReoEffLHSName.Length) = txtPosReoEffLHSName = True Then
                        i = CInt(ctl.Name.Substring(txtPosReoEffLHSName.Length, ctl.Name.Length - txtPosReoEffLHSName.Length))
                        txtPosReoEffLHS.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > txtPosReoEffRHSName.Length = True Then
                    If ctl.Name.Substring(0, txtPosReoEffRHSName.Length) = txtPosReoEffRHSName = True Then
                        i = CInt(ctl.Name.Substring(txtPosReoEffRHSName.Length, ctl.Name.Length - txtPosReoEffRHSName.Length))
                        txtPosReoEffRHS.Item(i) = ctl
                    End If
                End If
            End If
            ' Labels use the same scheme. lblSpanNo holds several blocks of span labels at offsets
            ' 0, 10, 20 and 30, one block for each section of the form.
            If TypeOf ctl Is Label Then
                If ctl.Name.Length > lblSpanNoName.Length = True Then
                    If ctl.Name.Substring(0, lblSpanNoName.Length) = lblSpanNoName = True Then
                        i = CInt(ctl.Name.Substring(lblSpanNoName.Length, ctl.Name.Length - lblSpanNoName.Length))
                        lblSpanNo.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > lblSpanLengthName.Length = True Then
                    If ctl.Name.Substring(0, lblSpanLengthName.Length) = lblSpanLengthName = True Then
                        i = CInt(ctl.Name.Substring(lblSpanLengthName.Length, ctl.Name.Length - lblSpanLengthName.Length))
                        lblSpanLength.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > lblSlabDepthName.Length = True Then
                    If ctl.Name.Substring(0, lblSlabDepthName.Length) = lblSlabDepthName = True Then
                        i = CInt(ctl.Name.Substring(lblSlabDepthName.Length, ctl.Name.Length - lblSlabDepthName.Length))
                        lblSlabDepth.Item(i) = ctl
                    End If
                End If
                If ctl.Name.Length > lblSupportNoName.Length = True Then
                    If ctl.Name.Substring(0, lblSupportNoName.Length) = lblSupportNoName = True Then
                        i = CInt(ctl.Name.Substring(lblSupportNoName.Length, ctl.Name.Length - lblSupportNoName.Length))
                        lblSupportNo.Item(i) = ctl
                    End If
                End If
            End If
        Next
        ' The licence text built from UserName and tCompanyName is shown in the status strip.
        sStatusLabelReoInp = sLogo
        StatusLabelReoInp.Text = sStatusLabelReoInp
        ' Every load starts with the four reinforcement sketches hidden and the centre-change
        ' marker cleared. Other handlers decide later whether to show the sketches.
        PicReoNegLHS.Visible = False
        PicReoNegRHS.Visible = False
        PicReoPosLHS.Visible = False
        PicReoPosRHS.Visible = False
        NegReoCentreChanged = 0
        Picture1.SizeMode = PictureBoxSizeMode.AutoSize
        ' Support i lies between span i-1 and span i, so this loop starts at 2, the first support
        ' that carries negative reinforcement. For example, with spans of 6000 and 8000, a stored
        ' NegReoEffLHS(2) of 7000 exceeds SpanLength(1) of 6000 and is reset to 0.
        For i = 2 To NoofSpans
            If NegReoEffLHS(i) > SpanLength(i - 1) Then
                NegReoEffLHS(i) = 0
            End If
            If NegReoEffRHS(i) > SpanLength(i) Then
                NegReoEffRHS(i) = 0
            End If
            ' The bar centre must fit within the thinner of the two slabs that meet at the
            ' support. Exceeding either depth clears it.
            If NegReoCentre(i) > SlabDepth(i - 1) Or NegReoCentre(i) > SlabDepth(i) Then
                NegReoCentre(i) = 0
            End If
        Next
        ' Positive reinforcement belongs to span i. Distances are checked against that span's
        ' length and the effective depth against its slab depth, and any value out of range is
        ' reset to 0.
        For i = 1 To NoofSpans
            If PosReoEffLHS(i) > SpanLength(i) Then
                PosReoEffLHS(i) = 0
            End If
            If PosReoEffRHS(i) > SpanLength(i) Then
                PosReoEffRHS(i) = 0
            End If
            If PosReoEffDepth(i) > SlabDepth(i) Then
                PosReoEffDepth(i) = 0
            End If
        Next
        'If a reo strength has been input for a span other than span 1 in a slab with more than one span
        'then assume that the under-entered properties are the same as those entered
        If ExistingProject = 1 And NoofSpans > 1 And NegReoStrength(2) > 0 Then
            ' ExistingProjectReo becomes 1 when an existing project holds a strength at support 2,
            ' or at span 1 for fire or positive reinforcement. If the project is not an existing
            ' one it becomes 0. If it is existing but has none of these strengths, the earlier
            ' value is left as it is.
            ExistingProjectReo = 1
        Else
            If ExistingProject = 1 Then
                If FERStrength(1) > 0 Then
                    ExistingProjectReo = 1
                End If
                If PosReoStrength(1) > 0 Then
                    ExistingProjectReo = 1
                End If
            Else
                ExistingProjectReo = 0
            End If
        End If
        If ExistingProjectReo = 0 And FormStartReoInput = 0 Then
            FormStartReoInput = 0
        End If
        'new reo info loaded for existing project so FormStartReoInput set to 0
        'this will force a treatment as a new project and no reo will be loaded in here
        'The treatment below when ExistingProjectReo = 1 will apply to pre-v3 projects and to
        'projects worked on with the new reo input by a pre-v3 version of the program
        If NewReoInfo = 1 Then
            ' When NewReoInfo is 1, the opening count and all the No...Change flags are reset, so
            ' the form acts as a first opening and marks no field as unchanged.
            FormStartReoInput = 0
            NoNegReoAreaChange = 0
            NoNegReoStrengthChange = 0
            NoNegReoDuctilityChange = 0
            NoNegReoCentreChange = 0
            NoNegReoEffLHSChange = 0
            NoNegReoEffRHSChange = 0
            NoFERAreaChange = 0
            NoFERStrengthChange = 0
            NoPosReoAreaChange = 0
            NoPosReoStrengthChange = 0
            NoPosReoDuctilityChange = 0
            NoPosReoEffDepthChange = 0
            NoPosReoEffLHSChange = 0
            NoPosReoEffRHSChange = 0
            NoTopDefReoAreaChange = 0
            NoTopDefReoCentreChange = 0
        End If
        ' For existing reinforcement, each field's flag is set to 1 when its representative entry
        ' holds data. That entry is support 2 for negative reinforcement and span 1 for fire and
        ' positive reinforcement. The effective-distance flags follow the area of the same entry,
        ' not the distances themselves.
        If ExistingProjectReo = 1 Then
            If (NoofSpans > 1 And NegReoStrength(2) > 0) Or PosReoStrength(1) > 0 Or FERStrength(1) > 0 Then
                If NegReoArea(2) > 0 Then
                    NoNegReoAreaChange = 1
                End If
                If NegReoStrength(2) > 0 Then
                    NoNegReoStrengthChange = 1
                End If
                If NegReoDuctility(2) = "Low" Or NegReoDuctility(2) = "Normal" Then
                    NoNegReoDuctilityChange = 1
                End If
                If NegReoCentre(2) > 0 Then
                    NoNegReoCentreChange = 1
                End If
                If NegReoArea(2) > 0 Then
                    NoNegReoEffLHSChange = 1
                End If
                If NegReoArea(2) > 0 Then
                    NoNegReoEffRHSChange = 1
                End If
                If FERArea(1) > 0 Then
                    NoFERAreaChange = 1
                End If
                If FERStrength(1) > 0 Then
                    NoFERStrengthChange = 1
                End If
                If PosReoArea(1) > 0 Then
                    NoPosReoAreaChange = 1
                End If
                If PosReoStrength(1) > 0 Then
                    NoPosReoStrengthChange = 1
                End If
                If PosReoDuctility(1) = "Low" Or PosReoDuctility(1) = "Normal" Then
                    NoPosReoDuctilityChange = 1
                End If
                If PosReoEffDepth(1) > 0 Then
                    NoPosReoEffDepthChange = 1
                End If
                If PosReoArea(1) > 0 Then
                    NoPosReoEffLHSChange = 1
                End If
                If PosReoArea(1) > 0 Then
                    NoPosReoEffRHSChange = 1
                End If
                ' Top reinforcement for span 1 is hidden when SupportWidth(1) is 0 (see the
                ' visibility test in the span loop), so in that case span 2 is checked instead.
                If (TopDefReoArea(1) > 0) Or (SupportWidth(1) = 0 And TopDefReoArea(2) > 0) Then
                    NoTopDefReoAreaChange = 1
                End If
                If (TopDefReoCentre(1) > 0) Or (SupportWidth(1) = 0 And TopDefReoCentre(2) > 0) Then
                    NoTopDefReoCentreChange = 1
                End If
            End If
        End If
        ' FormStartReoInput counts how many times the form has opened. A value above 1 makes the
        ' span loop refill the boxes from the stored arrays, and the first opening also sets
        ' WindowSizeReoInput to 1.
        FormStartReoInput = FormStartReoInput + 1
        If FormStartReoInput = 1 Then
            WindowSizeReoInput = 1
        End If
        nTime = 0
        Me.lblProjectName.Text = ProjectName
        'hide the negative reo fields if only one span
        If NoofSpans > 1 Then
            ' The negative-reinforcement headings are shown only when there are at least two
            ' spans, because only then does an internal support exist. The ductility heading
            ' appears only for "AS".
            Me.lblNegReo.Visible = True
            Me.lblSupNo.Visible = True
            Me.lblAreaNegReo.Visible = True
            Me.lblStrengthNegReo.Visible = True
            If DesignStandard = "AS" Then
                Me.lblDuctilityClass.Visible = True
            Else
                Me.lblDuctilityClass.Visible = False
            End If
            Me.lblCentreNegReo.Visible = True
            Me.lblNegReoEffLHS.Visible = True
            Me.lblNegReoEffRHS.Visible = True
        End If
        'remove the positive reo ductility component of the if designstandard = BS
        If DesignStandard = "AS" Then
            ' Positive-reinforcement ductility is an "AS" field. For any other standard its
            ' heading is hidden, and in the span loop its boxes are simply not made visible.
            Me.lblPosReoDuctility.Visible = True
        Else
            Me.lblPosReoDuctility.Visible = False
        End If
        ' Builds one column per span: geometry labels, then negative reinforcement at the support
        ' to the left (for spans from 2 on), then fire, positive and top reinforcement. Each
        ' section uses its own block of lblSpanNo labels.
        For i = 1 To NoofSpans
            lblSpanLength.Item(i).Visible = True
            lblSpanLength.Item(i).Text = CStr(SpanLength(i))
            lblSlabDepth.Item(i).Visible = True
            lblSlabDepth.Item(i).Text = CStr(SlabDepth(i))
            ' Support 1 is an end support with no negative-reinforcement row, so these boxes exist
            ' from index 2 up.
            If i > 1 Then
                lblSupportNo.Item(i).Visible = True
                txtNegReoArea.Item(i).Visible = True
                txtNegReoStrength.Item(i).Visible = True
                If DesignStandard = "AS" Then
                    txtDuctilityClass.Item(i).Visible = True
                Else
                    txtDuctilityClass.Item(i).Visible = False
                End If
                txtNegReoCentre.Item(i).Visible = True
                txtNegReoEffLHS.Item(i).Visible = True
                txtNegReoEffRHS.Item(i).Visible = True


                ' Stored values go into the boxes only when the form has opened before or when
                ' existing reinforcement was found. On a first opening of a new project the boxes
                ' stay blank apart from the defaults set after the loop.
                If FormStartReoInput > 1 Or ExistingProjectReo = 1 Then
                    If NegReoArea(i) > 0 Then
                        txtNegReoArea.Item(i).Text = CStr(NegReoArea(i))
                    End If
                    ' For existing projects a blank strength, ductility or centre at support i
                    ' takes the value from support 2. This writes to the shared arrays, not just
                    ' to the display.
                    If (ExistingProjectReo = 1) And (NegReoStrength(i) = 0) Then
                        NegReoStrength(i) = NegReoStrength(2)
                    End If
                    txtNegReoStrength.Item(i).Text = CStr(CStr(NegReoStrength(i)))
                    ' A zero strength or centre is shown as an empty box rather than "0".
                    If NegReoStrength(i) = 0 Then
                        txtNegReoStrength.Item(i).Text = ""
                    End If
                    ' Ductility is copied and shown only for "AS", where the ductility box is
                    ' visible.
                    If (DesignStandard = "AS") And (ExistingProjectReo = 1) And (NegReoDuctility(i) = "") Then
                        NegReoDuctility(i) = NegReoDuctility(2)
                    End If
                    If DesignStandard = "AS" Then
                        txtDuctilityClass.Item(i).Text = NegReoDuctility(i)
                    End If
                    If ExistingProjectReo = 1 And NegReoCentre(i) = 0 Then
                        NegReoCentre(i) = NegReoCentre(2)
                    End If
                    txtNegReoCentre.Item(i).Text = CStr(NegReoCentre(i))
                    If NegReoCentre(i) = 0 Then
                        txtNegReoCentre.Item(i).Text = ""
                    End If
                    ' Effective distances that are zero, including those reset by the range checks
                    ' above, leave the box as it is.
                    If NegReoEffLHS(i) > 0 Then
                        txtNegReoEffLHS.Item(i).Text = CStr(NegReoEffLHS(i))
                    Else : End If
                    If NegReoEffRHS(i) > 0 Then
                        txtNegReoEffRHS.Item(i).Text = CStr(NegReoEffRHS(i))
                    Else : End If
                End If
            End If
            lblSpanNo.Item(i).Visible = True
            ' The fire-reinforcement section appears only when a fire resistance period is set.
            ' Its span labels are the block at offset 10.
            If FireResPeriod > 0 Then
                lblSpanNo.Item(i + 10).Visible = True
                lblFireReo.Visible = True
                lblSpanNoFER.Visible = True
                lblAreaFER.Visible = True
                lblStrengthFER.Visible = True
                txtFERArea.Item(i).Visible = True
                txtFERStrength.Item(i).Visible = True
                If FormStartReoInput > 1 Or ExistingProjectReo = 1 Then
                    If FERArea(i) > 0 Then
                        txtFERArea.Item(i).Text = CStr(FERArea(i))
                    End If
                    ' A blank fire strength for an existing project takes span 1's value, in the
                    ' same way as negative strength takes support 2's.
                    If ExistingProjectReo = 1 And FERStrength(i) = 0 Then
                        FERStrength(i) = FERStrength(1)
                    End If
                    If FERStrength(i) > 0 Then
                        txtFERStrength.Item(i).Text = CStr(CStr(FERStrength(i)))
                    Else : End If
                End If
            Else : End If
            txtPosReoArea.Item(i).Visible = True
            txtPosReoStrength.Item(i).Visible = True
            If DesignStandard = "AS" Then
                txtPosReoDuctility.Item(i).Visible = True
            Else

            End If
            txtPosReoEffDepth.Item(i).Visible = True
            txtPosReoEffLHS.Item(i).Visible = True
            txtPosReoEffRHS.Item(i).Visible = True
            ' The positive-reinforcement span labels are the block at offset 20.
            lblSpanNo.Item(i + 20).Visible = True

            If FormStartReoInput > 1 Or ExistingProjectReo = 1 Then
                If PosReoArea(i) > 0 Then
                    txtPosReoArea.Item(i).Text = CStr(PosReoArea(i))
                End If
                If PosReoStrength(i) > 0 Then
                    txtPosReoStrength.Item(i).Text = CStr(CStr(PosReoStrength(i)))
                End If

                ' Ductility is copied from span 1 only for spans that already have positive area,
                ' so spans with no bars stay blank.
                If (DesignStandard = "AS") And (ExistingProjectReo = 1) And (PosReoDuctility(i) = "" And PosReoArea(i) > 0) Then
                    PosReoDuctility(i) = PosReoDuctility(1)
                End If
                If DesignStandard = "AS" Then
                    txtPosReoDuctility.Item(i).Text = PosReoDuctility(i)
                End If
                If PosReoEffDepth(i) > 0 Then
                    txtPosReoEffDepth.Item(i).Text = CStr(PosReoEffDepth(i))
                End If
                ' The effective distances are written whenever the span has positive area, even
                ' when the distance is 0, which then shows as "0".
                If PosReoArea(i) > 0 Then
                    txtPosReoEffLHS.Item(i).Text = CStr(PosReoEffLHS(i))
                End If
                If PosReoArea(i) > 0 Then
                    txtPosReoEffRHS.Item(i).Text = CStr(PosReoEffRHS(i))
                End If
            End If
            ' The top-reinforcement span labels are the block at offset 30.
            lblSpanNo.Item(i + 30).Visible = True
            txtTopDefReoArea.Item(i).Visible = True
            txtTopDefReoCentre.Item(i).Visible = True
            ' And binds more tightly than Or, so this reads as (first span and support 1 has zero
            ' width) or (last span and the support beyond it has zero width). For example, with 3
            ' spans and SupportWidth(4) equal to 0, span 3's top boxes and label are hidden.
            If (i = 1 And SupportWidth(1) = 0 Or i = NoofSpans And SupportWidth(i + 1) = 0) Then
                txtTopDefReoArea.Item(i).Visible = False
                txtTopDefReoCentre.Item(i).Visible = False
                lblSpanNo.Item(i + 30).Visible = False
            End If

            If FormStartReoInput > 1 Or ExistingProjectReo = 1 Then
                If TopDefReoArea(i) > 0 Then
                    txtTopDefReoArea.Item(i).Text = CStr(TopDefReoArea(i))
                End If
                If TopDefReoCentre(i) > 0 Then
                    txtTopDefReoCentre.Item(i).Text = CStr(TopDefReoCentre(i))
                End If
            End If
        Next
        ' Default strengths are entered only on the first opening, and only when there is no
        ' existing reinforcement or support 2's strength box is still blank after the loop.
        If FormStartReoInput = 1 And (ExistingProjectReo = 0 Or (ExistingProjectReo = 1 And txtNegReoStrength.Item(2).Text = "")) Then
            If DesignStandard = "AS" Then
                ' Only the visible boxes are filled: support 2 for negative and span 1 for fire.
                ' Ductility gets a default only for "AS", since its box is hidden otherwise.
                txtNegReoStrength.Item(2).Text = "500"
                txtFERStrength.Item(1).Text = "500"
                txtDuctilityClass.Item(2).Text = "Normal"
            Else
                txtNegReoStrength.Item(2).Text = "460"
                txtFERStrength.Item(1).Text = "460"
            End If
        End If
        ' For "BS", several labels are reworded and the whole positive-reinforcement section is
        ' hidden.
        If DesignStandard = "BS" Then
            lblAreaNegReo.Text = "Area of reinf per metre width (mm2)"
            lblNegReoEffLHS.Text = "Distance from centre of support at which reinf ceases to be effective (mm)" &
                                "       - Left of support"
            lblStrengthNegReo.Text = "Yield strength of negative reinf (MPa)"

            lblAreaFER.Text = "Area of reinf per metre width (mm2)"
            lblStrengthFER.Text = "Yield strength of fire reinf (MPa)"
            ' Hiding the positive headings here overrides the visibility set in the span loop.
            lblPosReo.Visible = False
            lblSpanNoPosReo.Visible = False
            lblPosReoArea.Visible = False
            lblPosReoStrength.Visible = False
            lblPosReoEffDepth.Visible = False
            lblPosReoLHSDist.Visible = False
            lblPosReoRHSDist.Visible = False
            ' Positive areas are zeroed as well as hidden, so values stored before this point do
            ' not stay in the arrays.
            For i = 1 To NoofSpans
                lblSpanNo.Item(i + 20).Visible = False
                txtPosReoArea.Item(i).Visible = False
                PosReoArea(i) = 0

                txtPosReoStrength.Item(i).Visible = False
                txtPosReoEffDepth.Item(i).Visible = False
                txtPosReoEffLHS.Item(i).Visible = False
                txtPosReoEffRHS.Item(i).Visible = False
            Next
            'change the label positions
            If CompDesMtd = "Single" Then
                ' With the "Single" method, negative reinforcement is hidden and its areas zeroed.
                ' The fire section is moved up into the space it leaves.
                lblNegReo.Visible = False
                lblSupNo.Visible = False
                lblAreaNegReo.Visible = False
                lblStrengthNegReo.Visible = False
                lblCentreNegReo.Visible = False
                lblNegReoEffLHS.Visible = False
                lblNegReoEffRHS.Visible = False
                ' The fire headings take the top positions of the negative headings. The negative
                ' headings are hidden, but their Top values can still be read.
                lblFireReo.Top = lblNegReo.Top
                lblSpanNoFER.Top = lblSupNo.Top
                lblAreaFER.Top = lblAreaNegReo.Top
                lblStrengthFER.Top = lblStrengthNegReo.Top
                ' Starts at 2 to match the support indexing used for negative reinforcement.
                For i = 2 To NoofSpans
                    lblSupportNo.Item(i).Visible = False
                    txtNegReoArea.Item(i).Visible = False
                    NegReoArea(i) = 0
                    txtNegReoStrength.Item(i).Visible = False
                    txtNegReoCentre.Item(i).Visible = False
                    txtNegReoEffLHS.Item(i).Visible = False
                    txtNegReoEffRHS.Item(i).Visible = False
                Next
                ' Span i's fire row takes the vertical position of support i+1's negative row. For
                ' example, span 1 lines up with support 2, the first support row. This needs
                ' lblSupportNo and the negative-reinforcement collections to hold an entry at
                ' index NoofSpans+1.
                For i = 1 To NoofSpans
                    lblSpanNo.Item(i + 10).Top = lblSupportNo.Item(i + 1).Top
                    txtFERArea.Item(i).Top = txtNegReoArea.Item(i + 1).Top
                    txtFERStrength.Item(i).Top = txtNegReoStrength.Item(i + 1).Top
                Next
            End If
        End If
        ' The "Top" option prefixes the heading. Because the prefix is added to the current text,
        ' the change happens once per form instance.
        If CrackControlReoPos = "Top" Then
            lblNegReo.Text = "ADDITIONAL " & lblNegReo.Text
            lblAreaNegReo.Text = "Additnl area of reo per metre width (mm2)"
        End If
        ' Unless the form is opened for printing, focus goes to support 2's centre box. This
        ' happens for "AS" with two or more spans, and for "BS" only with the "Continuous" method,
        ' where that box is still visible.
        If PrintReoInfo = 0 Then
            If NoofSpans > 1 And DesignStandard = "AS" Then
                txtNegReoCentre.Item(2).Select()
            End If
            If NoofSpans > 1 And DesignStandard = "BS" Then
                If CompDesMtd = "Continuous" Then
                    txtNegReoCentre.Item(2).Select()
                Else

                End If
            End If
        End If
        ' A maximised state from earlier takes priority. Otherwise a saved height and width are
        ' restored only if they are positive, so the first opening keeps the designer size.
        If ReoInputMaximised = True Then
            WindowState = FormWindowState.Maximized
        Else
            If ReoFormHeight > 0 Then
                Me.Height = ReoFormHeight
            End If
            If ReoFormWidth > 0 Then
                Me.Width = ReoFormWidth
            End If
        End If
        ' Whatever the existing-project block set above, the centre flag is cleared here, so it
        ' ends Load as 0.
        NoNegReoCentreChange = 0
        Exit Sub
Err_Handler:
        ' The error is read through its message text. A "Cancel was selected." error ends Load
        ' quietly, without saving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        ' Other errors show their message and a second notice, and then the project is saved
        ' through SaveProject.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
End Class
