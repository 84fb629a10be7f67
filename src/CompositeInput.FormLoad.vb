' Prepares the composite-slab input form each time it loads, using shared project state held in
' SpanInputCheck and in form-level fields. It first binds the numbered designer controls into
' indexed arrays by reading the integer at the end of each control name. It then uses those arrays
' to show and fill one column of boxes per span. What is shown, and which entries are selected,
' depends on the design standard ("AS" or "BS"), the number of spans, whether the project already
' holds composite data, and the counter FormStartCompInput, which separates a first open from
' later opens. Any runtime error jumps to L0, which reports it and calls SaveProject.
Option Strict Off
Option Explicit On
Imports System
Imports System.Math
Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every load of the form. The order matters: controls are bound to their arrays before
    ''' any loop indexes them, and the selection-setting blocks run in sequence, so a later block
    ''' can override an earlier one (for example cmbMesh, cmbPointLine and frmPointLine are each set
    ''' more than once).
    ''' </summary>
    Sub CompositeInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialise these variables since they are used by the point loads
        formHeight = 794
        formWidth = 807
        ' The handler is installed only after the two size fields are set, so those assignments
        ' stay in place even if anything below fails. From here on, any error skips the rest of
        ' the setup and goes to L0.
        On Error GoTo L0
        Dim PictFileName, s As String
        Dim tmpVal As Integer
        Dim i As Short
        Dim SuperDeadTextBox, ImposedLoadTextBox, ConcStrengthTextBox As String
        Dim ImpLdDefLimit2TextBox, ImpLdDefLimCriteriaTextBox, ImpLoadDeflectionTextBox As String
        Dim ShortTermFacTextBox, LongTermFacTextBox, kcsTextBox, combfacTextBox As String
        Dim SpanNumberLabel, SpanLengthLabel, SlabDepthLabel As String
        Dim MeshSpanCombo As String
        Dim NewFont As System.Drawing.Font
        Dim k As Integer
        Dim ii, ll As Integer

        ' A kcs change makes the stored negative reinforcement areas invalid. They are zeroed for
        ' spans 1 to NoofSpans, and the flag is cleared further down, so this wipe happens once
        ' per change.
        If SpanInputCheck.kcsChanged = 1 Then
            For ll = 1 To SpanInputCheck.NoofSpans
                SpanInputCheck.AstnegLHS(ll) = 0
                SpanInputCheck.AstnegRHS(ll) = 0
                SpanInputCheck.AstNegMidspan(ll) = 0.0#
            Next
        End If
        CheckPointLoads()
        ' Any standard other than "AS" gets the BS logo. If the image file is missing, FromFile
        ' raises an error and control goes to L0.
        If DesignStandard = "AS" Then
            PictFileName = IO.Path.Combine(My.Application.Info.DirectoryPath, "logoas.bmp")
        Else
            PictFileName = IO.Path.Combine(My.Application.Info.DirectoryPath, "logobs.bmp")
        End If
        PictLogo.Image = System.Drawing.Image.FromFile(PictFileName)
        s = "Licensed to " & SpanInputCheck.UserName & " of " & SpanInputCheck.tCompanyName
        StatusLabelComp.Text = s

        ' Each prefix is matched against control names of the form prefix + index. For example,
        ' "_txtImposedLoad_3" starts with "_txtImposedLoad_", and its remainder "3" makes it
        ' element 3 of txtImposedLoad.
        SuperDeadTextBox = "_txtSuperDeadLoad_"
        ImposedLoadTextBox = "_txtImposedLoad_"
        ConcStrengthTextBox = "_txtConcStrength_"
        ImpLdDefLimit2TextBox = "_txtImpLdDefLim2_"
        ImpLdDefLimCriteriaTextBox = "_txtSlabDefCriterion_"
        ImpLoadDeflectionTextBox = "_txtSlabDefLimit_"
        ShortTermFacTextBox = "_txtShortTermFac_"
        LongTermFacTextBox = "_txtLongTermFac_"
        kcsTextBox = "_txtkcs_"
        combfacTextBox = "_txtCombFac_"

        SpanNumberLabel = "_lblSpanNo_"
        SpanLengthLabel = "_lblSpanLength_"
        SlabDepthLabel = "_lblSlabDepth_"
        MeshSpanCombo = "_cmbMeshSpan_"
        'Replace all references to control arrays with the arrayname created here, eg in _Load this replaces where mCB(n) appears
        For Each c As Control In Me.Controls

            If TypeOf c Is ComboBox Then
                With c
                    'to preserve the ability to handle n >= 10
                    If .Name.Length >= MeshSpanCombo.Length Then
                        If .Name.Substring(0, MeshSpanCombo.Length) = MeshSpanCombo Then
                            ' CInt raises an error for a non-numeric remainder, and so does an
                            ' index outside the array's bounds on the next line. Either one sends
                            ' control to L0 and stops the load.
                            tmpVal = CInt(.Name.Substring(MeshSpanCombo.Length, .Name.Length - MeshSpanCombo.Length))
                            'change for .NET
                            cmbMeshSpan(tmpVal) = c
                        End If
                    End If

                End With
            End If

            If TypeOf c Is TextBox Then
                With c
                    ' This test and the ones below use a strict greater-than, so a name must be
                    ' longer than its prefix before Substring is tried.
                    If .Name.Length > SuperDeadTextBox.Length Then
                        If .Name.Substring(0, SuperDeadTextBox.Length) = SuperDeadTextBox Then
                            tmpVal = CInt(.Name.Substring(SuperDeadTextBox.Length, .Name.Length - SuperDeadTextBox.Length))
                            txtSuperDeadLoad(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > ImposedLoadTextBox.Length Then
                        If .Name.Substring(0, ImposedLoadTextBox.Length) = ImposedLoadTextBox Then
                            tmpVal = CInt(.Name.Substring(ImposedLoadTextBox.Length, .Name.Length - ImposedLoadTextBox.Length))
                            txtImposedLoad(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > ConcStrengthTextBox.Length Then
                        If .Name.Substring(0, ConcStrengthTextBox.Length) = ConcStrengthTextBox Then
                            tmpVal = CInt(.Name.Substring(ConcStrengthTextBox.Length, .Name.Length - ConcStrengthTextBox.Length))
                            txtConcStrength(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > ImpLdDefLimit2TextBox.Length Then
                        If .Name.Substring(0, ImpLdDefLimit2TextBox.Length) = ImpLdDefLimit2TextBox Then
                            tmpVal = CInt(.Name.Substring(ImpLdDefLimit2TextBox.Length, .Name.Length - ImpLdDefLimit2TextBox.Length))
                            txtImpLdDefLim2(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > ImpLdDefLimCriteriaTextBox.Length Then
                        If .Name.Substring(0, ImpLdDefLimCriteriaTextBox.Length) = ImpLdDefLimCriteriaTextBox Then
                            tmpVal = CInt(.Name.Substring(ImpLdDefLimCriteriaTextBox.Length, .Name.Length - ImpLdDefLimCriteriaTextBox.Length))
                            txtSlabDefCriterion(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > ImpLoadDeflectionTextBox.Length Then
                        If .Name.Substring(0, ImpLoadDeflectionTextBox.Length) = ImpLoadDeflectionTextBox Then
                            tmpVal = CInt(.Name.Substring(ImpLoadDeflectionTextBox.Length, .Name.Length - ImpLoadDeflectionTextBox.Length))
                            txtSlabDefLimit(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > ShortTermFacTextBox.Length Then
                        If .Name.Substring(0, ShortTermFacTextBox.Length) = ShortTermFacTextBox Then
                            tmpVal = CInt(.Name.Substring(ShortTermFacTextBox.Length, .Name.Length - ShortTermFacTextBox.Length))
                            txtShortTermFac(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > LongTermFacTextBox.Length Then
                        If .Name.Substring(0, LongTermFacTextBox.Length) = LongTermFacTextBox Then
                            tmpVal = CInt(.Name.Substring(LongTermFacTextBox.Length, .Name.Length - LongTermFacTextBox.Length))
                            txtLongTermFac(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > kcsTextBox.Length Then
                        If .Name.Substring(0, kcsTextBox.Length) = kcsTextBox Then
                            tmpVal = CInt(.Name.Substring(kcsTextBox.Length, .Name.Length - kcsTextBox.Length))
                            txtkcs(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > combfacTextBox.Length Then
                        If .Name.Substring(0, combfacTextBox.Length) = combfacTextBox Then
                            tmpVal = CInt(.Name.Substring(combfacTextBox.Length, .Name.Length - combfacTextBox.Length))
                            txtCombFac(tmpVal) = c
                        End If
                    End If

                End With
            End If

            ' The span number, span length and slab depth labels are bound in the same way, and
            ' the per-span loop further down makes them visible.
            If TypeOf c Is Label Then
                With c
                    'Label Names end with a integer, referring to the index in the control Array 'SpanNo'
                    If .Name.Length > SpanNumberLabel.Length Then
                        If .Name.Substring(0, SpanNumberLabel.Length) = SpanNumberLabel Then
                            tmpVal = CInt(.Name.Substring(SpanNumberLabel.Length, .Name.Length - SpanNumberLabel.Length))
                            lblSpanNo(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > SpanLengthLabel.Length Then
                        If .Name.Substring(0, SpanLengthLabel.Length) = SpanLengthLabel Then
                            tmpVal = CInt(.Name.Substring(SpanLengthLabel.Length, .Name.Length - SpanLengthLabel.Length))
                            lblSpanLength(tmpVal) = c
                        End If
                    End If

                    If .Name.Length > SlabDepthLabel.Length Then
                        If .Name.Substring(0, SlabDepthLabel.Length) = SlabDepthLabel Then
                            tmpVal = CInt(.Name.Substring(SlabDepthLabel.Length, .Name.Length - SlabDepthLabel.Length))
                            lblSlabDepth(tmpVal) = c
                        End If
                    End If
                End With
            End If
        Next

        ' For BS, the point/line frame is hidden here, and each span's criterion box gets a
        ' regular Arial font at the same point size as that span's limit box. This relies on the
        ' binding loop above, because both arrays must hold controls for indices 1 to NoofSpans.
        If DesignStandard = "BS" Then
            'For UK Version
            frmPointLine.Visible = False
            For i = 1 To SpanInputCheck.NoofSpans
                NewFont = New System.Drawing.Font("Arial", txtSlabDefLimit(i).Font.SizeInPoints, System.Drawing.FontStyle.Regular)
                txtSlabDefCriterion(i).Font = NewFont
            Next
        End If

        ' Composite data counts as existing only when the project was opened from file and span 1
        ' already has a short-term factor or a second imposed-load deflection limit above zero.
        ' Either value shows that this form was completed earlier.
        If SpanInputCheck.ExistingProject = 1 And (SpanInputCheck.ShortTermFac(1) > 0 Or SpanInputCheck.ImpLdDefLimit2(1) > 0) Then
            ExistingProjectComp = 1
        Else : ExistingProjectComp = 0
        End If

        If ExistingProjectComp = 0 And SpanInputCheck.FormStartCompInput = 0 Then SpanInputCheck.FormStartCompInput = 0
        ' For a new composite input the counter is reset to 0, so the increment further down makes
        ' it 1, and every "first open" test below then passes. Existing data clears NewCompInfo,
        ' so the reset block below is skipped.
        If ExistingProjectComp = 0 Then SpanInputCheck.FormStartCompInput = 0
        If ExistingProjectComp = 1 Then SpanInputCheck.NewCompInfo = 0

        ' These change flags are cleared on each load, so they only record changes made after this
        ' point.
        SpanInputCheck.CrackControlReoChanged = 0
        Picture1.SizeMode = PictureBoxSizeMode.AutoSize
        SpanInputCheck.kcsChanged = 0

        If SpanInputCheck.DesignStandard = "AS" Then
            'If we need to cater for low ductility mesh then we would add the option here

        ElseIf SpanInputCheck.DesignStandard = "BS" Then

        End If
        ' The reinforcement controls need span 1 to have a concrete strength, an imposed load and
        ' a deflection criterion. With several spans both the frame and the button are shown; with
        ' one span only the button is shown.
        If SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ImposedLoad(1) > 0 And SlabDefCriterion(1) <> "" Then
            If SpanInputCheck.NoofSpans > 1 Then
                frmReo.Visible = True
                Me.ReoInput.Visible = True
            ElseIf SpanInputCheck.NoofSpans = 1 Then
                frmReo.Visible = False
                Me.ReoInput.Visible = True
            End If
        Else
            frmReo.Visible = False
            Me.ReoInput.Visible = False
        End If

        ' The calculate button needs the same span-1 data plus a concrete density. With several
        ' spans it also needs a positive NegReoCentre(2); a single span does not check that value.
        If (SpanInputCheck.NoofSpans > 1 And SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And
            SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.NegReoCentre(2) > 0 And SpanInputCheck.ImposedLoad(1) > 0) Or
           (SpanInputCheck.NoofSpans = 1 And SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" And SpanInputCheck.ImposedLoad(1) > 0) Then
            CompositeCalc.Visible = True
        Else
            CompositeCalc.Visible = False
        End If

        ' The reset block puts the form back in its starting state. It clears every lock flag, the
        ' chosen mesh, the mesh list, the ten per-span mesh lists and SpanMeshSize(1..10), so no
        ' mesh choice is carried over from earlier data.
        If SpanInputCheck.NewCompInfo = 1 Then
            'Reset form to starting state
            PointLoadExists = False
            SpanInputCheck.FormStartCompInput = 0
            NoSuperDeadLoadChange = 0
            NoImposedLoadChange = 0
            NoConcStrengthChange = 0
            NoCombFacChange = 0
            NoShortTermFacChange = 0
            NoLongTermFacChange = 0
            NokcsChange = 0
            NoImpLdDefLimit2Change = 0
            NoSlabDefCriterionChange = 0
            NoSlabDefLimitChange = 0
            SpanInputCheck.ChosenMeshSize = ""
            SpanInputCheck.ReoQuickChoice = False
            cmbMeshSize.Items.Clear()

            lblvarsize.Visible = False
            _cmbMeshSpan_1.Items.Clear()
            _cmbMeshSpan_2.Items.Clear()
            _cmbMeshSpan_3.Items.Clear()
            _cmbMeshSpan_4.Items.Clear()
            _cmbMeshSpan_5.Items.Clear()
            _cmbMeshSpan_6.Items.Clear()
            _cmbMeshSpan_7.Items.Clear()
            _cmbMeshSpan_8.Items.Clear()
            _cmbMeshSpan_9.Items.Clear()
            _cmbMeshSpan_10.Items.Clear()
            For ii = 1 To 10
                SpanMeshSize(ii) = ""
            Next
            txtNegReoCentreAll.Text = ""
            ' A location of 0 is replaced by 3, which the AS block further down maps to
            ' cmbBuildLocation index 2. For BS, the location is set back to 0 at the end of this
            ' block.
            If SpanInputCheck.ThisLocation = 0 Then
                SpanInputCheck.ThisLocation = 3
            End If
            ' For BS, the design method follows the span count: 1 span gives "Single" and more
            ' spans give "Continuous". A stored FlexCrackControl of 0 or 3 selects entry 0, 4
            ' selects entry 1, and any other value leaves the list as it is.
            If DesignStandard = "BS" Then
                If NoofSpans = 1 Then
                    SpanInputCheck.CompDesMtd = "Single"
                End If
                If NoofSpans > 1 Then
                    SpanInputCheck.CompDesMtd = "Continuous"
                End If
                If SpanInputCheck.FlexCrackControl = 0 Or SpanInputCheck.FlexCrackControl = 3 Then
                    cmbFlexCrackControl.SelectedIndex = 0
                ElseIf SpanInputCheck.FlexCrackControl = 4 Then
                    cmbFlexCrackControl.SelectedIndex = 1
                End If
                'For UK Version
                frmShrinkReoFire.Visible = False
                lblShrinkRedist.Visible = False
                cmbShrinkRedist.Visible = False
                SpanInputCheck.ThisLocation = 0
            End If
        End If
        ' When composite data exists, the point/line choice is restored: entry 1 when there is no
        ' point load, entry 0 otherwise. The lock flags are then set to 1 so the stored entries
        ' are treated as already given.
        If ExistingProjectComp = 1 Then
            If PointLoadExists = False Then
                cmbPointLine.SelectedIndex = 1
            Else
                cmbPointLine.SelectedIndex = 0
            End If
            If SpanInputCheck.ShortTermFac(1) > 0 Or SpanInputCheck.ImpLdDefLimit2(1) > 0 Then
                NoSuperDeadLoadChange = 1
                NoImposedLoadChange = 1
                NoConcStrengthChange = 1
                NoCombFacChange = 1
                NoShortTermFacChange = 1
                NoLongTermFacChange = 1
                NokcsChange = 1
                NoImpLdDefLimit2Change = 1
                NoSlabDefCriterionChange = 1
                NoSlabDefLimitChange = 1
            End If
        End If
        ' After this increment the counter is 1 on the first open following a reset and greater
        ' than 1 on reopens. The default-value tests in the span loop and the block after it
        ' depend on this.
        SpanInputCheck.FormStartCompInput += 1
        Me.lblProjectName.Text = SpanInputCheck.ProjectName

        ' In AS, the crack-control and redistribution frames are shown only for more than one
        ' span.
        If SpanInputCheck.DesignStandard = "AS" Then
            'Hiding load redistribution option as it is not applicable to simply supported spans
            If SpanInputCheck.NoofSpans = 1 Then
                frmFCC.Visible = False
                frmRedist.Visible = False
            Else
                frmFCC.Visible = True
                frmRedist.Visible = True
            End If
            ' A stored DuctileMesh of "Low" and an empty one are treated alike, and both select
            ' entry 1.
            If DuctileMesh = "Normal" Then
                cmbMeshType.SelectedIndex = 0
            End If
            If DuctileMesh = "Low" Or DuctileMesh = "" Then
                cmbMeshType.SelectedIndex = 1
            End If

            ' With one span, the mesh list entries at 2 and then 1 are removed, and "Known" is
            ' inserted at 1. Removing 2 first matters: removing 1 first would shift the old entry
            ' 2 down to index 1. This needs at least three entries in the list.
            If SpanInputCheck.NoofSpans = 1 Then
                If SpanInputCheck.SpanMeshSize(1) <> "" Then SpanInputCheck.ChosenMeshSize = SpanInputCheck.SpanMeshSize(1)
                cmbMesh.Items.RemoveAt(2)
                cmbMesh.Items.RemoveAt(1)
                cmbMesh.Items.Insert(1, "Known")
                If lblvarsize.Visible = True Then lblvarsize.Visible = False
                For k = 1 To SpanInputCheck.NoofSpans
                    cmbMeshSpan(k).Visible = False
                    If lblvarsize.Visible = True Then lblvarsize.Visible = False
                Next
                If SpanInputCheck.SpanMeshSize(1) <> "" Or SpanInputCheck.ChosenMeshSize <> "" Then
                    cmbMesh.SelectedIndex = 1
                    If SpanInputCheck.SpanMeshSize(1) <> "" Then
                        cmbMeshSize.Text = SpanInputCheck.SpanMeshSize(1)
                    Else
                        cmbMeshSize.Text = SpanInputCheck.ChosenMeshSize
                    End If
                End If
                ' Without a fire period, quick reinforcement is switched off and only the button
                ' is shown. With a fire period, a new input defaults to the quick choice, and
                ' reopened data keeps whichever choice was stored.
                If SpanInputCheck.FireResPeriod = 0 Then
                    frmReo.Visible = False
                    SpanInputCheck.ReoQuickChoice = False
                    Me.ReoInput.Visible = True
                    Me.ReoInput.Text = "Reo Input >>"
                ElseIf SpanInputCheck.FireResPeriod > 0 Then
                    frmReo.Visible = True
                    If SpanInputCheck.NewCompInfo = 1 Then
                        SpanInputCheck.ReoQuickChoice = True
                        cmbDefineReo.SelectedIndex = 0
                        lblNegReoCentreAll.Visible = True
                        Me.ReoInput.Text = "Reo Input >>"
                        txtNegReoCentreAll.Visible = False
                        lblNegReoCentreAll.Text = "Class N reo assumed for fire"
                    Else
                        If SpanInputCheck.ReoQuickChoice = True Then
                            cmbDefineReo.SelectedIndex = 0
                            lblNegReoCentreAll.Visible = True
                            lblNegReoCentreAll.Text = "Class N reo assumed for fire"
                            txtNegReoCentreAll.Visible = False
                            Me.ReoInput.Text = "Check/Add Reo"
                        Else
                            cmbDefineReo.SelectedIndex = 1
                            lblNegReoCentreAll.Visible = False
                            txtNegReoCentreAll.Visible = False
                            Me.ReoInput.Visible = True
                            Me.ReoInput.Text = "Reo Input >>"
                        End If
                    End If
                End If
            Else  'multiple spans
                ' If the list has fewer than three entries, the varying-size entry is inserted at
                ' index 2 first. That way the RemoveAt(1) and Insert(1) after it still leave three
                ' entries: not known, all spans same, and varying sizes.
                If cmbMesh.Items.Count < 3 Then cmbMesh.Items.Insert(2, "Known,varying sizes")
                cmbMesh.Items.RemoveAt(1)
                cmbMesh.Items.Insert(1, "Known, all spans same")
                ' The per-span mesh lists are shown only when the varying-size entry is already
                ' selected. Entries 0 and 1 leave them as they are.
                If cmbMesh.SelectedIndex = 2 Then
                    lblvarsize.Visible = True
                    'Showing the array of span combo boxes
                    For k = 1 To SpanInputCheck.NoofSpans
                        If cmbMeshSpan(k).Visible = False Then cmbMeshSpan(k).Visible = True
                    Next
                End If
                If SpanInputCheck.NoofSpans >= 1 And SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ImposedLoad(1) > 0 And SpanInputCheck.SlabDefCriterion(1) <> "" Then
                    frmReo.Visible = True
                    Me.ReoInput.Visible = True
                    If SpanInputCheck.ReoQuickChoice = True Then
                        cmbDefineReo.SelectedIndex = 0
                        lblNegReoCentreAll.Visible = True
                        txtNegReoCentreAll.Visible = True
                        Me.ReoInput.Text = "Check/Add Reo"
                        ' The quick choice shows the stored value at NegReoCentre(2) in the shared
                        ' text box. A value of zero or below leaves the box empty.
                        If SpanInputCheck.NegReoCentre(2) > 0 Then
                            txtNegReoCentreAll.Text = SpanInputCheck.NegReoCentre(2)
                        Else : txtNegReoCentreAll.Text = ""
                        End If
                    Else
                        cmbDefineReo.SelectedIndex = 1
                        lblNegReoCentreAll.Visible = False
                        txtNegReoCentreAll.Visible = False
                        Me.ReoInput.Visible = True
                        Me.ReoInput.Text = "Reo Input >>"
                    End If
                Else
                    frmReo.Visible = False
                    Me.ReoInput.Visible = False
                End If
            End If
            ' There are three mesh states. With no size stored, the "not known" entry is selected
            ' and the size lists are hidden. With only a single chosen size, that size is
            ' selected. With only per-span sizes, each span's list is filled. When both kinds are
            ' stored, none of these branches runs.
            If SpanInputCheck.ChosenMeshSize = "" And SpanInputCheck.SpanMeshSize(1) = "" Then
                cmbMesh.SelectedIndex = 0
                cmbMeshSize.Visible = False
                ' All ten per-span lists are hidden, not only those up to NoofSpans, so lists left
                ' over from an earlier load with more spans stay hidden too.
                For k = 1 To 10
                    cmbMeshSpan(k).Visible = False
                Next
            ElseIf SpanInputCheck.SpanMeshSize(1) = "" And SpanInputCheck.ChosenMeshSize <> "" Then
                ' Each stored size name is turned into a fixed list position, so this assumes
                ' cmbMeshSize holds the sizes in exactly this order. Index 0 is never chosen here,
                ' and a name that matches none of the cases leaves the selection unchanged.
                If SpanInputCheck.DuctileMesh = "Normal" Then
                    If SpanInputCheck.ChosenMeshSize = "ARCN102" Then cmbMeshSize.SelectedIndex = 1
                    If SpanInputCheck.ChosenMeshSize = "ARCN101.5" Then cmbMeshSize.SelectedIndex = 2
                    If SpanInputCheck.ChosenMeshSize = "ARCN101" Then cmbMeshSize.SelectedIndex = 3
                    If SpanInputCheck.ChosenMeshSize = "2 of ARCN101" Then cmbMeshSize.SelectedIndex = 4
                    If SpanInputCheck.ChosenMeshSize = "3 of ARCN101" Then cmbMeshSize.SelectedIndex = 5
                Else
                    ' Only "Normal" and "Low" are mapped. With any other DuctileMesh value, no
                    ' size is selected, but the "known" entry is still chosen below.
                    If SpanInputCheck.DuctileMesh = "Low" Then
                        If SpanInputCheck.ChosenMeshSize = "SL62" Then cmbMeshSize.SelectedIndex = 1
                        If SpanInputCheck.ChosenMeshSize = "SL72" Then cmbMeshSize.SelectedIndex = 2
                        If SpanInputCheck.ChosenMeshSize = "SL82" Then cmbMeshSize.SelectedIndex = 3
                        If SpanInputCheck.ChosenMeshSize = "SL92" Then cmbMeshSize.SelectedIndex = 4
                        If SpanInputCheck.ChosenMeshSize = "SL102" Then cmbMeshSize.SelectedIndex = 5
                        If SpanInputCheck.ChosenMeshSize = "RL718" Then cmbMeshSize.SelectedIndex = 6
                        If SpanInputCheck.ChosenMeshSize = "RL818" Then cmbMeshSize.SelectedIndex = 7
                        If SpanInputCheck.ChosenMeshSize = "RL918" Then cmbMeshSize.SelectedIndex = 8
                        If SpanInputCheck.ChosenMeshSize = "RL1018" Then cmbMeshSize.SelectedIndex = 9
                        If SpanInputCheck.ChosenMeshSize = "RL1118" Then cmbMeshSize.SelectedIndex = 10
                        If SpanInputCheck.ChosenMeshSize = "RL1218" Then cmbMeshSize.SelectedIndex = 11
                        If SpanInputCheck.ChosenMeshSize = "2 of RL1218" Then cmbMeshSize.SelectedIndex = 12
                    End If
                End If
                cmbMesh.SelectedIndex = 1
                lblvarsize.Visible = False
            ElseIf SpanInputCheck.SpanMeshSize(1) <> "" And SpanInputCheck.ChosenMeshSize = "" Then ' this should only be a multiple span situation
                lblvarsize.Visible = True
                For k = 1 To SpanInputCheck.NoofSpans
                    If SpanInputCheck.DuctileMesh = "Normal" Then
                        If SpanInputCheck.SpanMeshSize(k) = "ARCN102" Then cmbMeshSpan(k).SelectedIndex = 1
                        If SpanInputCheck.SpanMeshSize(k) = "ARCN101.5" Then cmbMeshSpan(k).SelectedIndex = 2
                        If SpanInputCheck.SpanMeshSize(k) = "ARCN101" Then cmbMeshSpan(k).SelectedIndex = 3
                        If SpanInputCheck.SpanMeshSize(k) = "2 of ARCN101" Then cmbMeshSpan(k).SelectedIndex = 4
                        If SpanInputCheck.SpanMeshSize(k) = "3 of ARCN101" Then cmbMeshSpan(k).SelectedIndex = 5
                    Else
                        If SpanInputCheck.DuctileMesh = "Low" Then
                            If SpanInputCheck.SpanMeshSize(k) = "SL62" Then cmbMeshSpan(k).SelectedIndex = 1
                            If SpanInputCheck.SpanMeshSize(k) = "SL72" Then cmbMeshSpan(k).SelectedIndex = 2
                            If SpanInputCheck.SpanMeshSize(k) = "SL82" Then cmbMeshSpan(k).SelectedIndex = 3
                            If SpanInputCheck.SpanMeshSize(k) = "SL92" Then cmbMeshSpan(k).SelectedIndex = 4
                            If SpanInputCheck.SpanMeshSize(k) = "SL102" Then cmbMeshSpan(k).SelectedIndex = 5
                            If SpanInputCheck.SpanMeshSize(k) = "RL718" Then cmbMeshSpan(k).SelectedIndex = 6
                            If SpanInputCheck.SpanMeshSize(k) = "RL818" Then cmbMeshSpan(k).SelectedIndex = 7
                            If SpanInputCheck.SpanMeshSize(k) = "RL918" Then cmbMeshSpan(k).SelectedIndex = 8
                            If SpanInputCheck.SpanMeshSize(k) = "RL1018" Then cmbMeshSpan(k).SelectedIndex = 9
                            If SpanInputCheck.SpanMeshSize(k) = "RL1118" Then cmbMeshSpan(k).SelectedIndex = 10
                            If SpanInputCheck.SpanMeshSize(k) = "RL1218" Then cmbMeshSpan(k).SelectedIndex = 11
                            If SpanInputCheck.SpanMeshSize(k) = "2 of RL1218" Then cmbMeshSpan(k).SelectedIndex = 12
                        End If
                    End If
                Next
                cmbMesh.SelectedIndex = 2
            End If
        End If

        ' This second AS pass decides the final mesh entry. If a single size is stored, entry 1
        ' wins even when per-span sizes are also stored. Entry 2 is chosen only when per-span
        ' sizes are stored alone.
        If SpanInputCheck.DesignStandard = "AS" Then

            'Page 1
            If SpanInputCheck.ChosenMeshSize = "" And SpanInputCheck.SpanMeshSize(1) = "" Then
                cmbMesh.SelectedIndex = 0
            End If
            If SpanInputCheck.ChosenMeshSize <> "" Then cmbMesh.SelectedIndex = 1
            If SpanInputCheck.ChosenMeshSize = "" And SpanInputCheck.SpanMeshSize(1) <> "" Then cmbMesh.SelectedIndex = 2

            ' This makes the frame visible again, undoing the earlier hiding for this case. The
            ' final visibility is still decided near the end, from the span-1 input boxes.
            frmPointLine.Visible = True
            If PointLoadExists = False Then
                cmbPointLine.SelectedIndex = 1
            Else
                cmbPointLine.SelectedIndex = 0
            End If

            ' Only the "Amended" standard shows the flexural crack-control, restraint, location
            ' and shrinkage options. In FlexCrackControl, 1 maps to entry 0, and both 2 and 0 map
            ' to entry 1.
            If SpanInputCheck.Standard = "Amended" Then
                If SpanInputCheck.NoofSpans > 1 Then
                    lblFlexCrackControl.Visible = True
                    cmbFlexCrackControl.Visible = True
                    If SpanInputCheck.FlexCrackControl = 1 Then cmbFlexCrackControl.SelectedIndex = 0 'ver 16.1
                    If SpanInputCheck.FlexCrackControl = 2 Or SpanInputCheck.FlexCrackControl = 0 Then cmbFlexCrackControl.SelectedIndex = 1 'ver 16.1
                Else
                    lblFlexCrackControl.Visible = False
                    cmbFlexCrackControl.Visible = False
                End If

                FrmCompDesMtd.Visible = True
                FrmCompDesMtd.Text = "Shrinkage and Temp - Restraint in secondary direction"
                ToolTip1.SetToolTip(FrmCompDesMtd, "The amount of reo req'd for shrinkage and temperature effects depends on the slab restraint")
                ' Any stored method other than "Unrestrained" selects the restrained entry. The
                ' degree-of-crack-control inputs are shown only for restrained slabs.
                If SpanInputCheck.CompDesMtd = "Unrestrained" Then
                    cmbRestraint.SelectedIndex = 0
                Else
                    cmbRestraint.SelectedIndex = 1
                End If
                If SpanInputCheck.CompDesMtd = "Unrestrained" Then
                    lblDegCC.Visible = False
                    cmbDegCC.Visible = False
                Else
                    lblDegCC.Visible = True
                    cmbDegCC.Visible = True
                End If
                ' Locations 1, 2 and 3 map to list entries 0, 1 and 2. Because 0 is first replaced
                ' by 3, a missing location ends up on entry 2.
                If SpanInputCheck.ThisLocation = 0 Then
                    SpanInputCheck.ThisLocation = 3
                End If
                If SpanInputCheck.ThisLocation = 1 Then
                    cmbBuildLocation.SelectedIndex = 0 'ver 16.1
                End If
                If SpanInputCheck.ThisLocation = 2 Then
                    cmbBuildLocation.SelectedIndex = 1 'ver 16.1
                End If
                If SpanInputCheck.ThisLocation = 3 Then
                    cmbBuildLocation.SelectedIndex = 2 'ver 16.1
                End If
                ' Shrinkage options are offered only for mesh that is not "Normal". A
                ' redistribution choice left at 0 defaults to 2 (entry 1) when moment
                ' redistribution is on. The fire choice is set to 2 even when there is no fire
                ' period and its frame stays hidden.
                If SpanInputCheck.DuctileMesh = "Normal" Then
                    frmShrinkReoFire.Visible = False
                    lblShrinkRedist.Visible = False
                    cmbShrinkRedist.Visible = False
                Else
                    If SpanInputCheck.MomRedist = 0 Then
                        lblShrinkRedist.Visible = False 'ver 16.1
                        cmbShrinkRedist.Visible = False 'ver 16.1
                    Else
                        lblShrinkRedist.Visible = True 'ver 16.1
                        cmbShrinkRedist.Visible = True 'ver 16.1
                        If SpanInputCheck.ShrinkReoRedist = 0 Then
                            SpanInputCheck.ShrinkReoRedist = 2
                            cmbShrinkRedist.SelectedIndex = 1
                        End If
                    End If
                    If SpanInputCheck.FireResPeriod > 0 Then
                        frmShrinkReoFire.Visible = True
                        If SpanInputCheck.ShrinkReoFire = 0 Then
                            SpanInputCheck.ShrinkReoFire = 2
                            cmbShrinkFireReo.SelectedIndex = 1
                        End If
                    Else
                        frmShrinkReoFire.Visible = False
                        SpanInputCheck.ShrinkReoFire = 2
                    End If
                End If
            Else 'Old Standard
                ' With the older standard, the crack-control and shrinkage controls are hidden,
                ' but the stored values are kept here. They are zeroed in the span loop only for
                ' reopened or existing data.
                cmbFlexCrackControl.Visible = False
                lblFlexCrackControl.Visible = False
                frmShrinkReoFire.Visible = False
                lblShrinkRedist.Visible = False
                cmbShrinkRedist.Visible = False
            End If
        End If

        If DesignStandard = "BS" Then
            'For UK Version forms not used
            frmPointLine.Visible = False

            frmShrinkReoFire.Visible = False
            lblShrinkRedist.Visible = False
            cmbShrinkRedist.Visible = False
        End If

        ' The stored superimposed dead load for span 1 is remembered before the boxes are filled,
        ' but only when at least one span exists.
        If SpanInputCheck.NoofSpans > 0 Then OldValue = SpanInputCheck.SuperDeadLoad(1)

        ' Every array indexed here must hold a bound control for each index up to NoofSpans. A
        ' missing control raises an error that goes to L0.
        For i = 1 To SpanInputCheck.NoofSpans
            lblSpanNo(i).Visible = True
            lblSpanLength(i).Visible = True
            lblSpanLength(i).Text = SpanInputCheck.SpanLength(i)
            lblSlabDepth(i).Visible = True
            lblSlabDepth(i).Text = SpanInputCheck.SlabDepth(i)
            'Page 2
            txtSuperDeadLoad(i).Visible = True
            txtImposedLoad(i).Visible = True
            txtConcStrength(i).Visible = True
            txtSlabDefCriterion(i).Visible = True
            txtSlabDefLimit(i).Visible = True
            If SpanInputCheck.DesignStandard = "AS" Then txtShortTermFac(i).Visible = True
            ' On the first open of a new project, AS factor boxes get the defaults 0.7, 0.4 and
            ' 0.4, and ShowCompositeinput is set. The superimposed dead load default of 1 is
            ' written only to span 1, once on each pass of the loop.
            If SpanInputCheck.FormStartCompInput = 1 And ExistingProjectComp = 0 And SpanInputCheck.DesignStandard = "AS" Then txtShortTermFac(i).Text = "0.7"
            If SpanInputCheck.DesignStandard = "AS" Then txtLongTermFac(i).Visible = True
            If SpanInputCheck.FormStartCompInput = 1 And ExistingProjectComp = 0 And SpanInputCheck.DesignStandard = "AS" Then txtLongTermFac(i).Text = "0.4"
            If SpanInputCheck.DesignStandard = "AS" Then txtkcs(i).Visible = True
            If SpanInputCheck.FormStartCompInput = 1 And ExistingProjectComp = 0 And SpanInputCheck.DesignStandard = "AS" Then SpanInputCheck.ShowCompositeinput = 1
            If SpanInputCheck.DesignStandard = "AS" Then txtCombFac(i).Visible = True
            If SpanInputCheck.FormStartCompInput = 1 And ExistingProjectComp = 0 Then txtSuperDeadLoad(1).Text = 1
            If SpanInputCheck.DesignStandard = "AS" Then
            Else
            End If
            If SpanInputCheck.FormStartCompInput = 1 And ExistingProjectComp = 0 And SpanInputCheck.DesignStandard = "AS" Then txtCombFac(i).Text = "0.4"

            ' On a reopen or with existing data, each control is restored from storage. The
            ' form-wide lists are set again on every span iteration, with the same values each
            ' time.
            If SpanInputCheck.FormStartCompInput > 1 Or ExistingProjectComp = 1 Then

                If SpanInputCheck.MomRedist = 1 Then
                    cmbRedist.SelectedIndex = 0
                End If
                If SpanInputCheck.MomRedist = 0 Then
                    cmbRedist.SelectedIndex = 1
                End If
                If SpanInputCheck.Usage = "Normal" Then _optUsage_1.Checked = True
                If SpanInputCheck.Usage = "Storage" Then _optUsage_2.Checked = True
                ' Exposure names map by standard. AS uses Interior, Arid, Temperate and Tropical
                ' for entries 0 to 3; BS uses Internal and External for entries 0 and 1. An
                ' unmatched name leaves the selection unchanged.
                If SpanInputCheck.DesignStandard = "AS" And SpanInputCheck.Exposure = "Interior" Then
                    cmbExposure.SelectedIndex = 0
                End If
                If SpanInputCheck.DesignStandard = "BS" And SpanInputCheck.Exposure = "Internal" Then
                    cmbExposure.SelectedIndex = 0
                End If
                If SpanInputCheck.DesignStandard = "BS" And SpanInputCheck.Exposure = "External" Then
                    cmbExposure.SelectedIndex = 1
                End If
                If SpanInputCheck.DesignStandard = "AS" And SpanInputCheck.Exposure = "Arid" Then
                    cmbExposure.SelectedIndex = 1
                End If
                If SpanInputCheck.DesignStandard = "AS" And SpanInputCheck.Exposure = "Temperate" Then
                    cmbExposure.SelectedIndex = 2
                End If
                If SpanInputCheck.DesignStandard = "AS" And SpanInputCheck.Exposure = "Tropical" Then
                    cmbExposure.SelectedIndex = 3
                End If

                If SpanInputCheck.CompDesMtd = "Unrestrained" Then cmbRestraint.SelectedIndex = 0
                If SpanInputCheck.CompDesMtd = "Restrained" Then cmbRestraint.SelectedIndex = 1
                If SpanInputCheck.DesignStandard = "AS" Then
                    ' An empty crack-control value is treated as "Minor".
                    If SpanInputCheck.CrackControl = "Minor" Or SpanInputCheck.CrackControl = "" Then cmbDegCC.SelectedIndex = 0 ' substituted 10/1/15
                    If SpanInputCheck.CrackControl = "Moderate" Then cmbDegCC.SelectedIndex = 1
                    If SpanInputCheck.CrackControl = "Strong" Then cmbDegCC.SelectedIndex = 2
                    If SpanInputCheck.CrackControlReoPos = "Top" Then cmbCCPos.SelectedIndex = 0
                    If SpanInputCheck.CrackControlReoPos = "Bottom" Then cmbCCPos.SelectedIndex = 1

                    If SpanInputCheck.DuctileMesh = "Normal" Then cmbMeshType.SelectedIndex = 0
                    If SpanInputCheck.DuctileMesh = "Low" Or SpanInputCheck.DuctileMesh = "" Then cmbMeshType.SelectedIndex = 1
                    If SpanInputCheck.Standard = "Amended" Then
                        If SpanInputCheck.FlexCrackControl = 1 Then cmbFlexCrackControl.SelectedIndex = 0 'ver 16.1
                        If SpanInputCheck.FlexCrackControl = 2 Or SpanInputCheck.FlexCrackControl = 0 Then cmbFlexCrackControl.SelectedIndex = 1 'ver 16.1
                        ' A missing redistribution shrinkage choice defaults to 2 only when
                        ' redistribution is on, the mesh is "Low" and the crack-control
                        ' reinforcement is on top. The fire choice defaults to 2 only with a fire
                        ' period and "Low" mesh.
                        If SpanInputCheck.ShrinkReoRedist = 0 And SpanInputCheck.MomRedist = 1 And SpanInputCheck.DuctileMesh = "Low" And SpanInputCheck.CrackControlReoPos = "Top" Then SpanInputCheck.ShrinkReoRedist = 2
                        If SpanInputCheck.ShrinkReoRedist = 1 Then
                            cmbShrinkRedist.SelectedIndex = 0
                        End If
                        If SpanInputCheck.ShrinkReoRedist = 2 Then
                            cmbShrinkRedist.SelectedIndex = 1
                        End If
                        If SpanInputCheck.ShrinkReoFire = 0 And SpanInputCheck.FireResPeriod > 0 And SpanInputCheck.DuctileMesh = "Low" Then SpanInputCheck.ShrinkReoFire = 2
                        If SpanInputCheck.ShrinkReoFire = 1 Then
                            cmbShrinkFireReo.SelectedIndex = 0
                        End If
                        If SpanInputCheck.ShrinkReoFire = 2 Then
                            cmbShrinkFireReo.SelectedIndex = 1
                        End If
                    Else 'Old Standard - set some options to zero
                        ' With the older standard, these three options are cleared in storage, so
                        ' they start from 0 if the standard is later changed to "Amended".
                        SpanInputCheck.FlexCrackControl = 0
                        SpanInputCheck.ShrinkReoRedist = 0
                        SpanInputCheck.ShrinkReoFire = 0
                    End If
                End If
                If SpanInputCheck.DesignStandard = "BS" Then
                End If
                If SpanInputCheck.DeckIncluded = 1 Then cmbDeckFireReo.SelectedIndex = 0
                If SpanInputCheck.DeckIncluded = 0 Then cmbDeckFireReo.SelectedIndex = 1


                ' A span with a stored concrete strength shows its own values. A span without one
                ' is filled with span 1's values, so new spans start as copies of span 1.
                If SpanInputCheck.ConcStrength(i) > 0 Then
                    txtSuperDeadLoad(i).Text = SpanInputCheck.SuperDeadLoad(i)
                    txtImposedLoad(i).Text = SpanInputCheck.ImposedLoad(i)
                    txtConcStrength(i).Text = SpanInputCheck.ConcStrength(i)

                    ' The criterion is kept when the standard has not changed or when printing.
                    ' After a standard change it is cleared and unlocked so it must be entered
                    ' again. AS reads SlabDefCriterion and BS reads ImpLoadDefLimit into the same
                    ' box.
                    If DesignStandardChange = 0 Or SpanInputCheck.PrintCompSlabInfo = 1 Then
                        If SpanInputCheck.DesignStandard = "AS" Then
                            txtSlabDefCriterion(i).Text = SpanInputCheck.SlabDefCriterion(i)
                        End If
                        If SpanInputCheck.DesignStandard = "BS" Then
                            txtSlabDefCriterion(i).Text = SpanInputCheck.ImpLoadDefLimit(i)
                        End If
                    Else
                        txtSlabDefCriterion(i).Text = ""
                        NoSlabDefCriterionChange = 0
                    End If

                    txtSlabDefLimit(i).Text = SpanInputCheck.SlabDefLimit(i)

                    If SpanInputCheck.DesignStandard = "AS" Then
                        txtShortTermFac(i).Text = SpanInputCheck.ShortTermFac(i)
                        txtLongTermFac(i).Text = SpanInputCheck.LongTermFac(i)
                        ' kcs is shown rounded to three decimals unless it is exactly 2. For
                        ' example, 0.86666 gives Int(866.66 + 0.5) = 867, and 867 / 1000 = 0.867.
                        If SpanInputCheck.kcs(i) = 2 Then
                            txtkcs(i).Text = SpanInputCheck.kcs(i)
                        Else
                            txtkcs(i).Text = Int(SpanInputCheck.kcs(i) * 1000 + 0.5) / 1000
                        End If
                        txtCombFac(i).Text = SpanInputCheck.CombFac(i)
                    End If

                    ' The second BS limit is written only when it is positive, so an empty box
                    ' keeps the default that the BS block sets below.
                    If SpanInputCheck.DesignStandard = "BS" And SpanInputCheck.ImpLdDefLimit2(i) > 0 Then
                        txtImpLdDefLim2(i).Text = SpanInputCheck.ImpLdDefLimit2(i)
                    End If
                Else
                    txtSuperDeadLoad(i).Text = SpanInputCheck.SuperDeadLoad(1)
                    txtImposedLoad(i).Text = SpanInputCheck.ImposedLoad(1)
                    txtConcStrength(i).Text = SpanInputCheck.ConcStrength(1)
                    txtSlabDefLimit(i).Text = SpanInputCheck.SlabDefLimit(1)
                    If SpanInputCheck.DesignStandard = "AS" Then
                        txtSlabDefCriterion(i).Text = SpanInputCheck.SlabDefCriterion(1)
                        txtShortTermFac(i).Text = SpanInputCheck.ShortTermFac(1)
                        txtLongTermFac(i).Text = SpanInputCheck.LongTermFac(1)
                        txtkcs(i).Text = SpanInputCheck.kcs(1)
                        txtCombFac(i).Text = SpanInputCheck.CombFac(1)
                    Else
                        txtSlabDefCriterion(i).Text = SpanInputCheck.ImpLoadDefLimit(1)
                        txtImpLdDefLim2(i).Text = SpanInputCheck.ImpLdDefLimit2(1)

                    End If
                End If
            End If
        Next

        ' The BS layout hides the AS factor columns and places the second-limit row and the
        ' total-limit row at fixed fractions of the form height. At a height of 794, the rows land
        ' at about 433 and 476 pixels.
        If DesignStandard = "BS" Then
            'For the UK Version
            FrmUsage.Visible = True
            FrmCompDesMtd.Visible = True
            lblShortTermFac.Visible = False
            lblLongTermFac.Visible = False
            lblCombFac.Visible = False
            lblkcs.Visible = False
            lblOtherInfo.Visible = False
            lblSlabDefCriterion.Text = "Imposed load def limit = min of span/?"

            lblimplddeflim2.Top = 0.5447500000000001 * Me.Height
            lblimplddeflim2.Visible = True
            lblSlabDefLimit.Top = 0.6 * Me.Height
            lblSlabDefLimit.Text = "Total load deflection limit = span/?"
            For i = 1 To NoofSpans
                ' "And" binds tighter than "Or", so each default is written either when the box is
                ' empty for a new project or whenever the standard has changed. In the second
                ' case, existing text is replaced by 350, 20 and 250.
                If txtSlabDefCriterion(i).Text = "" And ExistingProjectComp = 0 Or DesignStandardChange = 1 Then txtSlabDefCriterion(i).Text = "350"
                ToolTip1.SetToolTip(txtSlabDefCriterion(i), "Enter the value by which the span must be divided to determine the deflection limit, e.g. 350 for Span/350")
                If i = 1 Then ToolTip1.SetToolTip(lblSlabDefCriterion, ToolTip1.GetToolTip(txtSlabDefCriterion(i)))

                txtImpLdDefLim2(i).Visible = True
                txtImpLdDefLim2(i).Top = 0.5447500000000001 * Me.Height
                If txtImpLdDefLim2(i).Text = "" And ExistingProjectComp = 0 Or DesignStandardChange = 1 Then txtImpLdDefLim2(i).Text = "20"
                ToolTip1.SetToolTip(txtImpLdDefLim2(i), "Enter the maximum value of deflection allowed, e.g 20mm")
                If i = 1 Then ToolTip1.SetToolTip(lblimplddeflim2, ToolTip1.GetToolTip(txtImpLdDefLim2(i)))

                txtSlabDefLimit(i).Top = 0.6 * Me.Height
                If txtSlabDefLimit(i).Text = "" And ExistingProjectComp = 0 Or DesignStandardChange = 1 Then
                    txtSlabDefLimit(i).Text = "250" 'ver17.0
                End If
                txtShortTermFac(i).Visible = False
                txtLongTermFac(i).Visible = False
                txtkcs(i).Visible = False
                txtCombFac(i).Visible = False
            Next
        End If

        ' On the first open of a new project, the form-wide lists get their defaults. One span
        ' defaults to unrestrained and more spans to restrained. For BS, the design method is set
        ' again from the span count.
        If SpanInputCheck.FormStartCompInput = 1 And ExistingProjectComp = 0 Then
            cmbRedist.SelectedIndex = 1
            If SpanInputCheck.Standard = "BS" Then
                cmbExposure.SelectedIndex = 0
            Else
                cmbExposure.SelectedIndex = 0
            End If
            _optUsage_1.Checked = True
            If SpanInputCheck.NoofSpans = 1 Then
                cmbRestraint.SelectedIndex = 0
            Else
                cmbRestraint.SelectedIndex = 1
            End If
            cmbDeckFireReo.SelectedIndex = 0
            If SpanInputCheck.DesignStandard = "BS" Then
                If SpanInputCheck.NoofSpans = 1 Then SpanInputCheck.CompDesMtd = "Single"
                If SpanInputCheck.NoofSpans > 1 Then SpanInputCheck.CompDesMtd = "Continuous"
            Else
                cmbDegCC.SelectedIndex = 0
                cmbCCPos.SelectedIndex = 0
            End If
        End If

        If SpanInputCheck.DesignStandard = "AS" Then lblConcStrength.Text = "Compressive strength (MPa)" 'Ver 17.1
        If SpanInputCheck.DesignStandard = "BS" Then lblConcStrength.Text = "Compressive cube strength (MPa)" 'Ver 17.1

        ' Redistribution is hidden and MomRedist is forced to 0 for a single span or for BS. This
        ' comes after the lists above were filled, so it only affects what is stored from here on.
        If SpanInputCheck.NoofSpans = 1 Or SpanInputCheck.DesignStandard = "BS" Then
            'Hiding the moment redistribution box when the user is checking a single span - it is not applicable to simply supported spans
            cmbRedist.Visible = False
            lblRedist.Visible = False
            SpanInputCheck.MomRedist = 0
        End If
        'ver17.1
        If SpanInputCheck.FireResPeriod = 0 Or SpanInputCheck.FireResPeriod > 120 Then
            FrmDeckFireReo.Visible = False
        End If
        'ver17.1
        If SpanInputCheck.DesignStandard = "BS" And SpanInputCheck.FireResPeriod = 0 And SpanInputCheck.CompDesMtd = "Single" Then ' ver 17.2 removed forced reo design standard BS doesn't permit
            Me.ReoInput.Enabled = False
        Else
            Me.ReoInput.Enabled = True
        End If
        ' kcs is recalculated only for AS, and only after its boxes have been filled above.
        If SpanInputCheck.DesignStandard = "AS" Then CALCkcs()

        ' This changes the stored crack-control value after cmbDegCC has already been set, so the
        ' list still shows the value that was read before this line.
        If SpanInputCheck.DesignStandard = "AS" And SpanInputCheck.Standard = "Amended" And SpanInputCheck.CompDesMtd = "Unrestrained" Then SpanInputCheck.CrackControl = "Minor" 'ver 15.3 'ver 2.1 To correct error for Old_Standard

        ' Focus goes to span 1's imposed load unless the form is being loaded to print composite
        ' slab information.
        If SpanInputCheck.PrintCompSlabInfo = 0 Then txtImposedLoad(1).Select()
        ' This decides the final visibility of the point/line frame: it needs span 1's strength,
        ' imposed load, criterion and limit boxes to be non-empty. It overrides the earlier
        ' settings.
        If txtConcStrength(1).Text <> "" And txtImposedLoad(1).Text <> "" And txtSlabDefCriterion(1).Text <> "" And txtSlabDefLimit(1).Text <> "" Then
            frmPointLine.Visible = True
        Else
            frmPointLine.Visible = False
        End If
        ' The point/line choice is finally decided by the count of point loads, which overrides
        ' the choices made earlier from PointLoadExists.
        If NoofPointloads > 0 Then
            cmbPointLine.SelectedIndex = 0
        Else
            cmbPointLine.SelectedIndex = 1
        End If
        ' A stored maximised state wins. Otherwise, a stored height or width is applied only when
        ' it is positive, so a value of zero keeps the designer size.
        If SpanInputCheck.CompInputMaximised = True Then
            Me.WindowState = FormWindowState.Maximized
        Else
            If SpanInputCheck.CompFormHeight > 0 Then
                Me.Height = SpanInputCheck.CompFormHeight
            End If
            If SpanInputCheck.CompFormWidth > 0 Then
                Me.Width = SpanInputCheck.CompFormWidth
            End If
        End If

        Exit Sub
' An error whose message is "Cancel was selected." ends the load silently. Any other error shows
' its message and a notice, and the project is then saved through SaveProject.
L0:     If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

End Class
