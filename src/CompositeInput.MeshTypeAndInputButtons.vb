' Drives the composite-slab input page's mesh choices and its navigation buttons. The mesh type
' combo sets DuctileMesh, refills the size lists for the whole slab and for each span, and shows
' or hides the redistribution and shrinkage controls. It then recalculates kcs through CALCkcs and
' writes the values into the per-span text boxes. The mesh combo picks none, all-spans or per-span
' sizes and keeps ChosenMeshSize and SpanMeshSize in step. Each navigation button sets the
' No...Change flags and runs CheckCompInput, and moves on only while CheckedComp is 0;
' CompositeCalc checks the slab data before it runs the analysis.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

    ' check for changes to disable warning messages

    Private Sub cmbMeshType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMeshType.SelectedIndexChanged
        ' While InitializeCompositeInput is False the handler leaves before touching anything, so
        ' index changes made in that state alter no shared values.
        If InitializeCompositeInput = False Then
            Exit Sub
        End If
        On Error GoTo ErrHandler
        ' CrackControlReoChanged becomes 1 only when the new index differs from the stored
        ' DuctileMesh (Normal to index 1, or Low to index 0). Picking the same type again, or any
        ' other index, clears it to 0.
        If DuctileMesh = "Normal" And cmbMeshType.SelectedIndex = 1 Then
            CrackControlReoChanged = 1
        ElseIf DuctileMesh = "Low" And cmbMeshType.SelectedIndex = 0 Then
            CrackControlReoChanged = 1
        Else
            CrackControlReoChanged = 0
        End If
        If cmbMeshType.SelectedIndex = 0 Then
            DuctileMesh = "Normal"
        End If
        If cmbMeshType.SelectedIndex = 1 Then
            DuctileMesh = "Low"
        End If
        If DuctileMesh = "Normal" Then
            frmRedist.Visible = True
        End If
        ' A Low ductility mesh with Top crack control hides the redistribution frame, forces
        ' MomRedist to 0 and sets ShrinkReoRedist to 2. Bottom shows the frame, and any other
        ' CrackControlReoPos leaves the frame's visibility as it was.
        If DuctileMesh = "Low" Then
            If CrackControlReoPos = "Bottom" Then frmRedist.Visible = True
            If CrackControlReoPos = "Top" Then
                frmRedist.Visible = False
                MomRedist = 0
                ShrinkReoRedist = 2
            End If
        End If
        If cmbMeshType.SelectedIndex = 0 Then
            DuctileMesh = "Normal"
            ' Composite input range of mesh sizes
            Dim meshSizes3(5) As Object
            meshSizes3(0) = "Choose size"
            meshSizes3(1) = "ARCN102"
            meshSizes3(2) = "ARCN101.5"
            meshSizes3(3) = "ARCN101"
            meshSizes3(4) = "2 of ARCN101"
            meshSizes3(5) = "3 of ARCN101"
            cmbMeshSize.Items.Clear()
            cmbMeshSize.Items.AddRange(meshSizes3)
            ' Only spans 1 to NoofSpans get the new list, so any span combos past that keep their
            ' old items.
            For i = 1 To NoofSpans
                cmbMeshSpan(i).Items.Clear()
                cmbMeshSpan(i).Items.AddRange(meshSizes3)
            Next
        End If

        If cmbMeshType.SelectedIndex = 1 Then
            DuctileMesh = "Low"
            ' Composite input range of mesh sizes
            Dim meshSizes3(12) As Object
            meshSizes3(0) = "Choose size"
            meshSizes3(1) = "SL62"
            meshSizes3(2) = "SL72"
            meshSizes3(3) = "SL82"
            meshSizes3(4) = "SL92"
            meshSizes3(5) = "SL102"
            meshSizes3(6) = "RL718"
            meshSizes3(7) = "RL818"
            meshSizes3(8) = "RL918"
            meshSizes3(9) = "RL1018"
            meshSizes3(10) = "RL1118"
            meshSizes3(11) = "RL1218"
            meshSizes3(12) = "2 of RL1218"
            cmbMeshSize.Items.Clear()
            cmbMeshSize.Items.AddRange(meshSizes3)


            For i = 1 To NoofSpans
                cmbMeshSpan(i).Items.Clear()
                cmbMeshSpan(i).Items.AddRange(meshSizes3)
            Next
        End If
        ' CompositeCalc sets this back to 0 before analysing.
        ShowCompositeinput = 1

        If DesignStandard = "AS" Then
            CALCkcs()
        End If

        ' A kcs of exactly 2 is shown as it is. Other values are rounded to three decimals by
        ' adding 0.5 to the value times 1000 and taking Int, e.g. 0.71256 gives 712.56 + 0.5 =
        ' 713.06, then 713, shown as 0.713.
        For k As Short = 1 To NoofSpans
            If kcs(k) = 2 Then
                txtkcs(k).Text = kcs(k)
            Else
                txtkcs(k).Text = Int(kcs(k) * 1000 + 0.5) / 1000
            End If
        Next k
        Me.Refresh()

        'shrink related
        If DesignStandard = "AS" And Standard = "Amended" Then

            ' The shrinkage controls are adjusted only under the AS standard with Standard set to
            ' Amended. A Normal mesh hides all of them.
            If DuctileMesh = "Normal" Then
                lblShrinkRedist.Visible = False
                cmbShrinkRedist.Visible = False
                frmShrinkReoFire.Visible = False
            Else
                ' With Top crack control and MomRedist at 1, the shrink redistribution combo is
                ' shown, and an unset value of 0 defaults to 2 with combo index 1, so index 1
                ' stands for 2. In every other case the combo is hidden and the value is forced to
                ' 2.
                If CrackControlReoPos = "Top" And MomRedist = 1 Then
                    lblShrinkRedist.Visible = True
                    cmbShrinkRedist.Visible = True
                    If ShrinkReoRedist = 0 Then
                        ShrinkReoRedist = 2
                        cmbShrinkRedist.SelectedIndex = 1
                    End If
                Else
                    lblShrinkRedist.Visible = False
                    cmbShrinkRedist.Visible = False
                    ShrinkReoRedist = 2
                End If


                ' A fire period above zero shows the fire shrinkage frame and defaults an unset
                ' ShrinkReoFire to 2 (combo index 1). With no fire period the frame is hidden and
                ' ShrinkReoFire is forced to 2.
                If FireResPeriod > 0 Then
                    If ShrinkReoFire = 0 Then
                        ShrinkReoFire = 2
                        cmbShrinkFireReo.SelectedIndex = 1
                    End If

                    frmShrinkReoFire.Visible = True
                Else
                    frmShrinkReoFire.Visible = False
                    ShrinkReoFire = 2
                End If

            End If
        End If
        Exit Sub
' On Error GoTo sends any runtime error here. The cancel message ends the handler silently; any
' other error shows its text, then a support notice, and the project is saved with SaveProject.
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub cmbMesh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMesh.SelectedIndexChanged
        On Error GoTo ErrHandler
        ' Index 0 means no mesh: it hides the size controls and clears ChosenMeshSize and all ten
        ' SpanMeshSize slots, whatever NoofSpans is. It then flags the change and recomputes kcs.
        If cmbMesh.SelectedIndex = 0 Then
            cmbMeshSize.Visible = False
            ChosenMeshSize = ""
            lblMeshSize.Visible = False
            lblvarsize.Visible = False
            For i = 1 To 10
                cmbMeshSpan(i).Visible = False
                SpanMeshSize(i) = ""
            Next
            CrackControlReoChanged = 1
            CALCkcs()
        End If
        ' Index 1 applies one size to all spans. A saved ChosenMeshSize is restored into the combo
        ' and kcs recomputed; otherwise the current combo text is taken if it is a real size.
        If cmbMesh.SelectedIndex = 1 Then
            'all
            cmbMeshSize.Visible = True
            lblvarsize.Visible = False
            If ChosenMeshSize <> "" Then
                cmbMeshSize.Text = ChosenMeshSize
                CrackControlReoChanged = 1
                CALCkcs()
            Else
                ' An empty combo is moved to the placeholder. Its text then reads "Choose size",
                ' so the next test fails and ChosenMeshSize stays empty.
                If cmbMeshSize.Text = "" Then cmbMeshSize.SelectedIndex = 0
                If cmbMeshSize.Text <> "Choose size" And cmbMeshSize.Text <> "" Then
                    ChosenMeshSize = cmbMeshSize.Text
                    CrackControlReoChanged = 1
                    CALCkcs()
                Else
                    ChosenMeshSize = ""
                    cmbMeshSize.SelectedIndex = 0
                End If
            End If
            lblMeshSize.Visible = False
            ' All ten span combos are hidden, but only sizes for spans up to NoofSpans are
            ' cleared.
            For i = 1 To 10
                cmbMeshSpan(i).Visible = False
                If i <= NoofSpans Then SpanMeshSize(i) = ""
            Next
        End If
        ' Index 2 gives each span its own size and shows span combos only for 1 to NoofSpans. A
        ' span with no saved size goes to the placeholder; a saved size is restored and kcs
        ' recomputed, once for each such span.
        If cmbMesh.SelectedIndex = 2 Then
            'individual
            cmbMeshSize.Visible = False
            lblvarsize.Visible = True
            ChosenMeshSize = ""
            lblMeshSize.Visible = True
            For i = 1 To 10
                If i <= NoofSpans Then
                    cmbMeshSpan(i).Visible = True
                Else
                    cmbMeshSpan(i).Visible = False
                End If
                If i <= NoofSpans Then
                    If SpanMeshSize(i) = "" Then
                        cmbMeshSpan(i).SelectedIndex = 0
                    Else
                        cmbMeshSpan(i).Text = SpanMeshSize(i)
                        CrackControlReoChanged = 1
                        CALCkcs()
                    End If
                End If
            Next
        End If

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub BacktoSpans_Click(sender As Object, e As EventArgs) Handles BacktoSpans.Click
        On Error GoTo ErrHandler
        ' Focus moves to Button1 before any input is read, so the control that had focus gets its
        ' leave events first. The same step opens every button handler here.
        Button1.Focus()
        If Button1.Focused Then
        End If
        ' This handler sets toolBarClicked to False, while the other navigation handlers set it to
        ' True.
        toolBarClicked = False


        ' check checks that all is valid, or set to 0 if no input - check for input in kcs, kt, cf, ImpLdDefLimit
        ' as these are not checked in CheckCOmpInput

        NoSuperDeadLoadChange = 1
        ' All ten No...Change flags are set to 1 before checking, in the same way in each
        ' navigation handler.
        NoImposedLoadChange = 1
        NoConcStrengthChange = 1
        NoCombFacChange = 1
        NoShortTermFacChange = 1
        NoLongTermFacChange = 1
        NokcsChange = 1
        NoImpLdDefLimit2Change = 1
        NoSlabDefCriterionChange = 1
        NoSlabDefLimitChange = 1

        FntSize = 0
        CheckedComp = 0

        ' CheckCompInput runs only when span 1 has text for imposed load, concrete strength or
        ' deflection criterion. With none of these, ShortTermFac(1) and ExistingProjectComp are
        ' zeroed and CheckedComp stays 0, so the form is left without checks.
        If Len(_txtImposedLoad_1.Text) > 0 Or Len(_txtConcStrength_1.Text) > 0 Or Len(_txtSlabDefCriterion_1.Text) > 0 Then
            CheckCompInput()
        Else
            ShortTermFac(1) = 0 'spans not set
            ExistingProjectComp = 0
        End If

        ' A CheckedComp of 0 lets navigation go ahead. This form closes, the span information form
        ' is shown, and ReturnSpanInput is called.
        If CheckedComp = 0 Then
            Me.Close()
            If NoofSpans = 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 Or
               NoofSpans > 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And NegReoCentre(2) > 0 And ConcStrength(NoofSpans) > 0 And ConcDens(NoofSpans) > 0 And NegReoCentre(NoofSpans) > 0 Then
            End If
            Common.SpanInformationForm.Visible = True
            ReturnSpanInput()

        End If

        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BackToFmwk.Click
        On Error GoTo ErrHandler
        Button1.Focus()
        If Button1.Focused Then
        End If
        toolBarClicked = True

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


        FntSize = 0
        CheckedComp = 0
        If Len(_txtImposedLoad_1.Text) > 0 Or Len(_txtConcStrength_1.Text) > 0 Or Len(_txtSlabDefCriterion_1.Text) > 0 Then
            ' This check is the same as in BacktoSpans_Click, so empty span 1 fields skip
            ' validation here too.
            CheckCompInput()
        Else
            ShortTermFac(1) = 0 'spans not set
            ExistingProjectComp = 0
        End If

        If CheckedComp = 0 Then
            ' The formwork form is created on first use. When it is reused it is made visible and
            ' its load routine is run again.
            If FormworkInputForm Is Nothing Then
                Dim newForm As New FormworkInput()
                FormworkInputForm = newForm
                FormworkInputForm.Show()
            Else
                FormworkInputForm.Visible = True
                FormworkInputForm.FormworkInput_Load(Me, New EventArgs())
            End If


            ' The reference is set to Nothing after closing, so the next visit to this page builds
            ' a new form.
            CompositeInputForm.Visible = False
            CompositeInputForm.Close()
            CompositeInputForm = Nothing

        End If
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles ReoInput.Click
        On Error GoTo ErrHandler

        Button1.Focus()
        If Button1.Focused Then
        End If
        toolBarClicked = True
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


        FntSize = 0
        ' Unlike the back buttons, this one always runs CheckCompInput, whatever the span 1 fields
        ' hold.
        CheckCompInput()
        If CheckedComp = 0 Then
            Me.Close()

            Common.SpanInformationForm.Visible = False
            Common.SpanInformationForm.SpanInformationFormClosing()

            ' The reinforcement form is created on first use, or made visible again and reloaded
            ' through ReoInput_Load.
            If ReoInputForm Is Nothing Then
                Dim newForm As New ReoInput()
                ReoInputForm = newForm
                ReoInputForm.Show()
            Else
                ReoInputForm.Visible = True
                ReoInputForm.ReoInput_Load(Me, New EventArgs())
            End If


            Common.SpanInformationForm.Visible = False
            Common.SpanInformationForm.SpanInformationFormClosing()

            ReoInputForm.Show()

        End If
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub CompositeCalc_Click(sender As Object, e As EventArgs) Handles CompositeCalc.Click
        On Error GoTo ErrHandler

        Button1.Focus()
        If Button1.Focused Then
        End If
        ' FORM PRECHECK

        If NoofSpans > 0 Then
            ' The checks run in order: spans exist, density and then strength for the first and
            ' last spans, then fire data. Each failure shows a message naming the page to go back
            ' to.
            If ConcDens(1) > 0 And ConcDens(NoofSpans) > 0 Then
                If ConcStrength(1) > 0 And ConcStrength(NoofSpans) > 0 Then
                    ' The fire test passes if there is no fire period, if the last span has an
                    ' FERStrength, or if there is only one span.
                    If FireResPeriod = 0 Or (FireResPeriod > 0 And FERStrength(NoofSpans) > 0) Or (FireResPeriod > 0 And NoofSpans = 1) Then
                        If CompAnalOutputForm Is Nothing Then
                            InitializeCompAnalOutput = False
                            Dim newForm6 As New CompAnalOutput()
                            CompAnalOutputForm = newForm6
                            CompAnalOutputForm.Text = "Composite slab analysis output"
                        End If
                        ' A single span with a fire period and no FERStrength gets 500 so the
                        ' analysis can run.
                        If FireResPeriod > 0 And NoofSpans = 1 And FERStrength(NoofSpans) = 0 Then
                            FERStrength(NoofSpans) = 500
                        End If
                        If NoofSpans > 1 Then
                            ' With more than one span, negative reinforcement strength and centres
                            ' must be set at supports 2 and NoofSpans. With a fire period, a Low
                            ' ductility at any support from 2 to NoofSpans blocks the analysis.
                            If NegReoStrength(2) > 0 And NegReoStrength(NoofSpans) > 0 And NegReoCentre(2) > 0 And NegReoCentre(NoofSpans) > 0 Then
                                OKDuctility = 1
                                If FireResPeriod > 0 Then
                                    For i = 2 To NoofSpans
                                        If NegReoDuctility(i) = "Low" Then
                                            OKDuctility = 0
                                        End If
                                    Next i
                                End If
                                If OKDuctility = 1 Then
                                    ShowCompositeinput = 0
                                    CALCkcs()
                                    ' An end support of zero width copies its negative
                                    ' reinforcement from the next support in. For example, with
                                    ' NoofSpans = 3 and SupportWidth(4) = 0, support 4 takes
                                    ' support 3's values.
                                    If SupportWidth(1) = 0 Then
                                        NegReoStrength(1) = NegReoStrength(2)
                                        NegReoDuctility(1) = NegReoDuctility(2)
                                        NegReoCentre(1) = NegReoCentre(2)
                                    End If
                                    If SupportWidth(NoofSpans + 1) = 0 Then
                                        NegReoStrength(NoofSpans + 1) = NegReoStrength(NoofSpans)
                                        NegReoDuctility(NoofSpans + 1) = NegReoDuctility(NoofSpans)
                                        NegReoCentre(NoofSpans + 1) = NegReoCentre(NoofSpans)
                                    End If
                                    ' kcs is recomputed before the pictures and images are
                                    ' prepared and AnalyseSlab runs, and the output form is shown
                                    ' only after that.
                                    BendingDesign = False
                                    PreparePictureTypes()
                                    PrepareImages()
                                    AnalyseSlab()
                                    CompAnalOutputForm.Visible = True
                                    CompAnalOutputForm.toolAudit.Visible = False
                                    Me.Close()
                                Else
                                    msg = MsgBox("Ductility class of negative reinforcement must be Normal. Go to Composite Input and choose Reinforcement Input", , "Obsatra JalroLia® Slab Designer™")

                                End If
                            Else
                                msg = MsgBox("Reinforcement information not complete. Go to Composite Input and choose Reinforcement Input", , "Obsatra JalroLia® Slab Designer™")
                            End If

                        Else
                            ' The single-span path skips the negative reinforcement checks and
                            ' does not set the output form visible here.
                            ShowCompositeinput = 0
                            CALCkcs()
                            BendingDesign = False
                            PreparePictureTypes()
                            PrepareImages()
                            AnalyseSlab()
                            CompAnalOutputForm.toolAudit.Visible = False
                            Me.Close()

                        End If
                    Else
                        msg = MsgBox("Fire reinforcement information not complete. Go to Composite Input and choose Reinforcement Input", , "Obsatra JalroLia® Slab Designer™")
                    End If
                Else
                    msg = MsgBox("Composite slab information not complete. Go to Composite Input.", , "Obsatra JalroLia® Slab Designer™")
                End If
            Else
                msg = MsgBox("Concrete density not known. Go to Formwork Input.", , "Obsatra JalroLia® Slab Designer™")
            End If
        Else
            msg = MsgBox("Span information not complete. Enter details into the fields provided .", , "Obsatra JalroLia® Slab Designer™")
        End If
        ' This runs after the analysis and after any of the failure messages alike: an existing
        ' output form has its cover panel hidden. The span information form is then hidden and its
        ' closing routine called.
        If CompAnalOutputForm IsNot Nothing Then
            CompAnalOutputForm.panelCover.Visible = False
            CompAnalOutputForm.Refresh()
        End If

        Common.SpanInformationForm.Visible = False
        Common.SpanInformationForm.SpanInformationFormClosing()
        Exit Sub
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub cmbDefineReo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDefineReo.SelectedIndexChanged
        On Error GoTo ErrHandler
        ' Index 0 is the quick choice. It sets FERStrength to 500 for every span, and negative
        ' reinforcement to 500 and Normal for supports 2 to NoofSpans, leaving support 1
        ' untouched.
        If cmbDefineReo.SelectedIndex = 0 Then
            lblNegReoCentreAll.Visible = True
            If NoofSpans > 1 Then
                txtNegReoCentreAll.Visible = True
                lblNegReoCentreAll.Visible = True
            Else
                ' With one span there are no internal supports, so the centre box is hidden. When
                ' there is a fire period the label stays visible and its text is changed instead.
                If FireResPeriod > 0 Then
                    txtNegReoCentreAll.Visible = False
                    lblNegReoCentreAll.Text = "N class reo assumed for fire"
                Else
                    txtNegReoCentreAll.Visible = False
                    lblNegReoCentreAll.Visible = False
                End If

            End If
            ReoInput.Text = "Check/Add Reo"
            ReoQuickChoice = True
            For i = 1 To NoofSpans
                FERStrength(i) = 500
                If i > 1 Then
                    NegReoStrength(i) = 500
                    NegReoDuctility(i) = "Normal"
                End If
            Next
        End If
        ' Index 1 hides the all-supports centre inputs and shows the reinforcement button for
        ' detailed entry, clearing ReoQuickChoice.
        If cmbDefineReo.SelectedIndex = 1 Then
            lblNegReoCentreAll.Visible = False
            txtNegReoCentreAll.Visible = False
            ReoInput.Visible = True

            ReoInput.Text = "Reo Input >>"
            ReoQuickChoice = False
        End If
        '2/9/19
        Exit Sub
' The error path is the same as in the other handlers: silent exit on cancel, otherwise the error
' text, then the notice, then a project save.
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub


End Class
