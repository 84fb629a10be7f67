' These handlers keep the propping and frame combo boxes in step with the shared SpanInputCheck
' fields. Each one compares the new selection with the coded value already stored, sets
' FmwkInputChanged on a mismatch, and then writes the new code back. Any pending change hides
' CompositeInput and turns FmwkCalc Cornsilk. A changed prop setting while MoveProps is on clears
' MoveProps and zeroes NoofBlocks. cmbAddProp drives which controls show, and it sets
' SelectedIndex on the other combos, which raises their handlers in turn when the index really
' changes. So the order of those assignments decides which stored codes get rewritten.
Imports System.ComponentModel
Partial Public Class FormworkInput
    Inherits System.Windows.Forms.Form

    'SPAN ENDS
    '*************************************************************************************************************************
    Private Sub cmbAddProp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAddProp.SelectedIndexChanged

        ' Any runtime error from here jumps to errorhandler, which either exits quietly on a
        ' cancel or reports the error and saves the project.
        On Error GoTo errorhandler

        ''Checks if Formwork Input and Span Input have been changed
        If SpanInputCheck.ProvProp = 1 And cmbAddProp.SelectedIndex = 1 Then SpanInputCheck.FmwkInputChanged = True
        ' With the line above: ProvProp is 1 when propped and 0 when not, and index 0 means
        ' propped while index 1 means no props. A selection that contradicts the stored code, for
        ' example ProvProp 1 with index 1, marks the formwork input as changed.
        If SpanInputCheck.ProvProp = 0 And cmbAddProp.SelectedIndex = 0 Then SpanInputCheck.FmwkInputChanged = True

        'If Input changed then tick cancel and tick flag that form and composite deck design needs to be redone
        If SpanInputCheck.FmwkInputChanged = True Or SpanInputCheck.SpanInputChanged = True Then
            ' Nothing in these handlers sets either flag back to False. Once one is set, every
            ' later selection repeats this hide and recolour.
            CompositeInput.Visible = False
            FmwkCalc.BackColor = Color.Cornsilk
        End If

        ' i is a Short, so the span loops below rely on NoofSpans fitting in a Short.
        Dim i As Short

        'YES PROPS********************************************************************************************************************
        If cmbAddProp.SelectedIndex = 0 Then

            'Check for if coming from NO PROPS and wanting to keep properties and mentioning original designed for STEEL BEAM
            If SpanInputCheck.ProvProp = 0 And SpanInputCheck.FrameType = "Steel" And lblPropInfo.Text = "PROPPING, FIXING AND DESIGN INFORMATION" Then lblPropInfo.Width = lblPropInfo.Width

            ' Switching from unpropped to propped cancels any pending MoveProps, so prop blocks
            ' are not carried across the change.
            If SpanInputCheck.ProvProp = 0 And SpanInputCheck.MoveProps = True Then SpanInputCheck.MoveProps = False


            ' Per-span prop counts are zeroed only on a real switch (ProvProp was 0), and indexes
            ' run from 1 to NoofSpans. Reselecting the already-stored option leaves the counts
            ' untouched.
            If SpanInputCheck.ProvProp = 0 Then
                For i = 1 To SpanInputCheck.NoofSpans
                    FormworkCalculations.NoofProps(i) = 0
                Next
            End If

            lblPropInfo.Text = "PROPPING INFORMATION"

            cmbPropSpacing.Visible = True
            lblPropSpacing.Visible = True

            ' The wet-concrete and end-continuity settings are cleared and their frame hidden,
            ' because the code offers them only in the unpropped steel layout further down.
            SpanInputCheck.ProvProp = 1
            SpanInputCheck.WetConcRes = 0
            SpanInputCheck.IntEndContinuity = 0
            FrmHPPlusExtra.Visible = False
            ' A spacing code above 2, such as 3 (which the unpropped steel branch reads as pans
            ' fixed), is reset to 1. The propped spacing combo maps only codes 1 and 2.
            If SpanInputCheck.PropSpacing > 2 Then SpanInputCheck.PropSpacing = 1

        End If

        'NO PROPPING
        If cmbAddProp.SelectedIndex = 1 Then

            If SpanInputCheck.ProvProp = 1 And SpanInputCheck.MoveProps = True Then  'Could move props between blocks when propped to unpropped - this prevents that
                SpanInputCheck.MoveProps = False
            End If

            ' Same reset as in the propped branch: counts are cleared only when leaving a stored
            ' propped state.
            If SpanInputCheck.ProvProp = 1 Then
                For i = 1 To SpanInputCheck.NoofSpans
                    FormworkCalculations.NoofProps(i) = 0
                Next
            End If

            ' Steel frames get the longer heading because the unpropped steel branch below also
            ' shows the fixing and design controls under it.
            If SpanInputCheck.FrameType = "Steel" Then
                If lblPropInfo.Text = "PROPPING INFORMATION" Then
                    lblPropInfo.Width = lblPropInfo.Width
                    lblPropInfo.Text = "PROPPING, FIXING AND DESIGN INFORMATION"
                End If
            Else
                lblPropInfo.Text = "PROPPING INFORMATION"
            End If

            ' Unlike the first check, which flags only a stored 1, this flags any stored value
            ' other than 0.
            If SpanInputCheck.ProvProp <> 0 Then
                SpanInputCheck.FmwkInputChanged = True
            End If

            SpanInputCheck.ProvProp = 0

        End If

        'MAKE SURE THAT BEAMS WITH STUDS ARE NOT USED FOR PROPPED________________________________________________
        If SpanInputCheck.ProvProp = 1 Then
            ' Test-based design is not allowed with propping. A BS design on the "Beams" standard
            ' is switched to "Other" after the user is told, and the dialog result is kept in msg.
            If SpanInputCheck.DesignStandard = "BS" And SpanInputCheck.Standard = "Beams" Then
                SpanInputCheck.msg = MsgBox("Test results cannot be used as the basis of design for propped construction. The 'Other' option will be chosen instead of the 'Beams with studs' option under deck placement in span input.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                SpanInputCheck.Standard = "Other"
            End If
        End If


        ' ***************************************************************************************************************************************************************************
        'SETS VARIABLES ACCORDING TO THE CONDITIONS SELECTED _______________________________________________________________
        'FORCES HP TO STANDARD HP
        If SpanInputCheck.RibAttach = 1 And SpanInputCheck.ProvProp = 1 Then
            ' With propping, the RibAttach option is turned off and the span information combo is
            ' moved to index 2. That assignment can raise that form's own selection handler.
            SpanInputCheck.msg = MsgBox("Obsatra JalroLia Plus™ is uneconomical for propped construction and hence will not be used.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            SpanInputCheck.RibAttach = 0
            SpanInformationForm.cmbRibAttachment.SelectedIndex = 2
        End If

        'SETS BASED ON NOT PROPPED _______________________________________________________________________________
        If cmbAddProp.SelectedIndex = 1 Then
            ' Hides every propping control. The frame-type block further down then decides what
            ' reappears for unpropped steel.
            frmPropType.Visible = False
            cmbPropType.Visible = False
            lblPropType.Visible = False
            lblBearerWidth.Visible = False
            cmbBearerWidth.Visible = False
            cmbFrameWidth.Visible = False
            lblFrameWidth.Visible = False
            cmbPropSpacing.Visible = False
            lblPropSpacing.Visible = False
        End If

        'SETS BASED ON PROPPED _______________________________________________________________________________
        If cmbAddProp.SelectedIndex = 0 Then
            lblPropInfo.Text = "PROPPING INFORMATION"
            frmPropType.Visible = True
            cmbPropType.Visible = True
            lblPropType.Visible = True
            lblBearerWidth.Visible = True
            cmbBearerWidth.Visible = True
            cmbPropSpacing.Visible = True
            lblPropSpacing.Visible = True

            ' Prop type codes 0 and 1 have no frame width. For code 2, PropFrameWidth codes 1 to 4
            ' map to indices 0 to 3, and 0 or anything above 4 falls back to index 0. For code 3,
            ' codes up to 7 pick index 0, 8 picks index 1, and anything above 8 leaves the
            ' selection as it was.
            If SpanInputCheck.PropType = 0 Or SpanInputCheck.PropType = 1 Then
                cmbFrameWidth.Visible = False
                lblFrameWidth.Visible = False
            Else
                cmbFrameWidth.Visible = True
                lblFrameWidth.Visible = True
                If SpanInputCheck.PropType = 2 Then
                    ' When the index changes, cmbFrameWidth's handler runs and writes the code
                    ' back while ProvProp is 1. For example, a stored 0 selects index 0, and the
                    ' handler then stores 1.
                    If SpanInputCheck.PropFrameWidth = 1 Or SpanInputCheck.PropFrameWidth = 0 Or SpanInputCheck.PropFrameWidth > 4 Then cmbFrameWidth.SelectedIndex = 0
                    If SpanInputCheck.PropFrameWidth = 2 Then cmbFrameWidth.SelectedIndex = 1
                    If SpanInputCheck.PropFrameWidth = 3 Then cmbFrameWidth.SelectedIndex = 2
                    If SpanInputCheck.PropFrameWidth = 4 Then cmbFrameWidth.SelectedIndex = 3
                Else
                    If SpanInputCheck.PropType = 3 Then
                        If SpanInputCheck.PropFrameWidth = 7 Or SpanInputCheck.PropFrameWidth < 7 Then cmbFrameWidth.SelectedIndex = 0
                        If SpanInputCheck.PropFrameWidth = 8 Then cmbFrameWidth.SelectedIndex = 1
                    End If
                End If
            End If
        End If

        'NOPROPPING
        If cmbAddProp.SelectedIndex = 1 Then

            ' Unpropped concrete or "Other" frames show no prop or frame controls at all.
            If SpanInputCheck.FrameType = "Other" Or SpanInputCheck.FrameType = "Concrete" Then
                cmbFrameWidth.Visible = False
                lblFrameWidth.Visible = False
                cmbPropSpacing.Visible = False
                lblPropSpacing.Visible = False
                frmPropType.Visible = False
                cmbPropType.Visible = False
                lblPropType.Visible = False
                lblBearerWidth.Visible = False
                cmbBearerWidth.Visible = False
            ElseIf SpanInputCheck.FrameType = "Steel" Then
                cmbFrameWidth.Visible = False
                lblFrameWidth.Visible = False
                frmPropType.Visible = False
                cmbPropType.Visible = False
                lblPropType.Visible = False
                lblBearerWidth.Visible = False
                cmbBearerWidth.Visible = False
                ' Only unpropped steel brings back the FrmHPPlusExtra frame with the pans-fixed
                ' choice.
                FrmHPPlusExtra.Visible = True
                cmbPansFixed.Visible = True
                lblPansFixed.Visible = True
                ' Spacing code 3 is the pans-fixed state and selects index 0; any other code
                ' selects index 1 and hides the wet-concrete choice. The wet-concrete combo is
                ' only synced here when BMT is above 0.75 and RibAttach is 0.
                If SpanInputCheck.PropSpacing = 3 Then
                    cmbPansFixed.SelectedIndex = 0
                    If SpanInputCheck.BMT > 0.75 And SpanInputCheck.RibAttach = 0 Then
                        If SpanInputCheck.WetConcRes = 1 Then cmbWetConc.SelectedIndex = 0
                        If SpanInputCheck.WetConcRes = 0 Then cmbWetConc.SelectedIndex = 1
                    End If
                Else
                    cmbPansFixed.SelectedIndex = 1
                    cmbWetConc.Visible = False
                    lblWetConc.Visible = False
                End If
            End If
        End If

        ' Prop type codes map to combo indices as 0 or 1 to index 0, 2 to index 1, and 3 to index
        ' 2. If the index changes, cmbPropType's handler stores PropType 1 for index 0, so a
        ' stored 0 can become 1 here.
        If cmbAddProp.SelectedIndex = 0 And SpanInputCheck.PropType = 0 Then cmbPropType.SelectedIndex = 0
        If cmbAddProp.SelectedIndex = 0 And SpanInputCheck.PropType = 1 Then cmbPropType.SelectedIndex = 0
        If cmbAddProp.SelectedIndex = 0 And SpanInputCheck.PropType = 2 Then cmbPropType.SelectedIndex = 1
        If cmbAddProp.SelectedIndex = 0 And SpanInputCheck.PropType = 3 Then cmbPropType.SelectedIndex = 2


        ' Re-shown after the branches above so the propped state always ends with the spacing
        ' combo visible.
        If cmbAddProp.SelectedIndex = 0 Then
            cmbPropSpacing.Visible = True
            lblPropSpacing.Visible = True
        End If

        If cmbAddProp.SelectedIndex = 1 Then
            If SpanInputCheck.FrameType = "Other" Or SpanInputCheck.FrameType = "Concrete" Then
                cmbPropSpacing.Visible = False
                lblPropSpacing.Visible = False
            ElseIf SpanInputCheck.FrameType = "Steel" Then
                ' For unpropped steel, spacing shows when BMT is above 0.75 with RibAttach 0, or
                ' with RibAttach 1 plus either HPPlusExtra or IntEndContinuity set to 1. It also
                ' shows when BMT is 0.75 or less and either of those flags is 1. For example, BMT
                ' 0.9 with RibAttach 0 shows it, while BMT 0.7 with both flags 0 hides it.
                If (SpanInputCheck.BMT > 0.75 And (SpanInputCheck.RibAttach = 0 Or (SpanInputCheck.RibAttach = 1 And (SpanInputCheck.HPPlusExtra = 1 Or SpanInputCheck.IntEndContinuity = 1)))) Or (SpanInputCheck.BMT <= 0.75 And (SpanInputCheck.HPPlusExtra = 1 Or SpanInputCheck.IntEndContinuity = 1)) Then
                    cmbPropSpacing.Visible = True
                    lblPropSpacing.Visible = True
                Else
                    cmbPropSpacing.Visible = False
                    lblPropSpacing.Visible = False
                End If
            End If
        End If

        ' Spacing codes 0 and 1 select index 0 and code 2 selects index 1. cmbPropSpacing's
        ' handler then stores 1 or 2 while propped, so a stored 0 becomes 1 whenever the index
        ' changes.
        If cmbAddProp.SelectedIndex = 0 And SpanInputCheck.PropSpacing = 0 Then cmbPropSpacing.SelectedIndex = 0
        If cmbAddProp.SelectedIndex = 0 And SpanInputCheck.PropSpacing = 1 Then cmbPropSpacing.SelectedIndex = 0
        If cmbAddProp.SelectedIndex = 0 And SpanInputCheck.PropSpacing = 2 Then cmbPropSpacing.SelectedIndex = 1

        If SpanInputCheck.ProvProp = 1 Then
            ' An unset width of 0 defaults to 50 before mapping, so a new project starts on index
            ' 0. The widths 50, 75, 100 and 150 map to indices 0 to 3, and any other width leaves
            ' the selection as it was.
            If SpanInputCheck.PropWidth = 0 Then SpanInputCheck.PropWidth = 50
            If SpanInputCheck.PropWidth = 50 Then cmbBearerWidth.SelectedIndex = 0
            If SpanInputCheck.PropWidth = 75 Then cmbBearerWidth.SelectedIndex = 1
            If SpanInputCheck.PropWidth = 100 Then cmbBearerWidth.SelectedIndex = 2
            If SpanInputCheck.PropWidth = 150 Then cmbBearerWidth.SelectedIndex = 3

        End If

        ' Runs in both states: WetConcRes 1 selects index 0 and 0 selects index 1.
        If SpanInputCheck.WetConcRes = 1 Then cmbWetConc.SelectedIndex = 0
        If SpanInputCheck.WetConcRes = 0 Then cmbWetConc.SelectedIndex = 1

        Exit Sub
errorhandler:
        ' The error is matched on its message text rather than its number. A cancel exits with no
        ' message and no save, and any other error shows its text and then calls SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

        Exit Sub
    End Sub

    Private Sub cmbPropType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPropType.SelectedIndexChanged

        On Error GoTo errorhandler

        'Checks if Formwork Input has been changed
        If SpanInputCheck.PropType = 3 And (cmbPropType.SelectedIndex = 0 Or cmbPropType.SelectedIndex = 1) Then SpanInputCheck.FmwkInputChanged = True
        ' With the line above: index 0 pairs with code 1, index 1 with code 2, and index 2 with
        ' code 3. A stored code that disagrees with the new index flags a change, and a stored 0
        ' is never checked.
        If SpanInputCheck.PropType = 2 And (cmbPropType.SelectedIndex = 0 Or cmbPropType.SelectedIndex = 2) Then SpanInputCheck.FmwkInputChanged = True
        If SpanInputCheck.PropType = 1 And (cmbPropType.SelectedIndex = 1 Or cmbPropType.SelectedIndex = 2) Then SpanInputCheck.FmwkInputChanged = True

        'If Input changed then tick cancel and tick flag that form and composite deck design needs to be redone
        If SpanInputCheck.FmwkInputChanged = True Or SpanInputCheck.SpanInputChanged = True Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = Color.Cornsilk
        End If

        If SpanInputCheck.MoveProps = True Then
            If cmbPropType.SelectedIndex = 0 And SpanInputCheck.PropType <> 1 Then SpanInputCheck.MoveProps = False 'Could occur when props moved into other slab, but not moved back to original
            If cmbPropType.SelectedIndex = 1 And SpanInputCheck.PropType <> 2 Then SpanInputCheck.MoveProps = False 'Could occur when props moved into other slab, but not moved back to original
            If cmbPropType.SelectedIndex = 2 And SpanInputCheck.PropType <> 3 Then SpanInputCheck.MoveProps = False 'Could occur when props moved into other slab, but not moved back to original
            ' If any of the checks above cleared MoveProps, the block count is reset so no moved
            ' props survive the type change.
            If SpanInputCheck.MoveProps = False Then
                SpanInputCheck.NoofBlocks = 0
            End If
        End If

        If cmbPropType.SelectedIndex = 0 Then
            ' Clearing the frame width code means a later switch to type 2 lands on index 0, since
            ' 0 maps there.
            SpanInputCheck.PropType = 1
            SpanInputCheck.PropFrameWidth = 0
        End If

        If cmbPropType.SelectedIndex = 1 Then
            SpanInputCheck.PropType = 2
            ' The list is replaced only when it already holds items. The four widths line up with
            ' PropFrameWidth codes 1 to 4 by index.
            If cmbFrameWidth.Items.Count > 0 Then
                cmbFrameWidth.Items.Clear()
                cmbFrameWidth.Items.Insert(0, "1200")
                cmbFrameWidth.Items.Insert(1, "1500")
                cmbFrameWidth.Items.Insert(2, "1800")
                cmbFrameWidth.Items.Insert(3, "2400")
            End If
        End If

        If cmbPropType.SelectedIndex = 2 Then
            SpanInputCheck.PropType = 3
            If cmbFrameWidth.Items.Count > 0 Then
                cmbFrameWidth.Items.Clear()
                ' These two entries line up with PropFrameWidth codes 7 and 8 by index.
                cmbFrameWidth.Items.Insert(0, "2/1200")
                cmbFrameWidth.Items.Insert(1, "2/1500")
            End If
        End If

        ' Uses the same code-to-index mapping as the cmbAddProp handler. Setting the index here
        ' raises cmbFrameWidth's handler, which stores the code back while propped.
        If SpanInputCheck.PropType = 2 Then
            lblFrameWidth.Visible = True
            cmbFrameWidth.Visible = True
            If SpanInputCheck.PropFrameWidth = 1 Or SpanInputCheck.PropFrameWidth = 0 Or SpanInputCheck.PropFrameWidth > 4 Then cmbFrameWidth.SelectedIndex = 0
            If SpanInputCheck.PropFrameWidth = 2 Then cmbFrameWidth.SelectedIndex = 1
            If SpanInputCheck.PropFrameWidth = 3 Then cmbFrameWidth.SelectedIndex = 2
            If SpanInputCheck.PropFrameWidth = 4 Then cmbFrameWidth.SelectedIndex = 3
        Else
            If SpanInputCheck.PropType = 3 Then
                lblFrameWidth.Visible = True
                cmbFrameWidth.Visible = True
                If SpanInputCheck.PropFrameWidth = 7 Or SpanInputCheck.PropFrameWidth < 7 Then cmbFrameWidth.SelectedIndex = 0
                If SpanInputCheck.PropFrameWidth = 8 Then cmbFrameWidth.SelectedIndex = 1
            Else
                If SpanInputCheck.PropType = 1 Or SpanInputCheck.PropType = 0 Then
                    cmbFrameWidth.Visible = False
                    lblFrameWidth.Visible = False
                End If
            End If
        End If

        Exit Sub
errorhandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub cmbBearerWidth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBearerWidth.SelectedIndexChanged

        On Error GoTo errorhandler

        'Checks if Formwork Input has been changed
        If cmbBearerWidth.SelectedIndex <> 0 And SpanInputCheck.PropWidth = 50 Then SpanInputCheck.FmwkInputChanged = True
        If cmbBearerWidth.SelectedIndex <> 1 And SpanInputCheck.PropWidth = 75 Then SpanInputCheck.FmwkInputChanged = True
        If cmbBearerWidth.SelectedIndex <> 2 And SpanInputCheck.PropWidth = 100 Then SpanInputCheck.FmwkInputChanged = True
        If cmbBearerWidth.SelectedIndex <> 3 And SpanInputCheck.PropWidth = 150 Then SpanInputCheck.FmwkInputChanged = True

        'If Input changed then tick cancel and tick flag that form and composite deck design needs to be redone
        If SpanInputCheck.FmwkInputChanged = True Or SpanInputCheck.SpanInputChanged = True Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = Color.Cornsilk
        End If

        If SpanInputCheck.MoveProps = True Then
            ' As with the other prop settings, a changed bearer width under MoveProps cancels the
            ' move and zeroes NoofBlocks below.
            If cmbBearerWidth.SelectedIndex = 0 And SpanInputCheck.PropWidth <> 50 Then SpanInputCheck.MoveProps = False
            If cmbBearerWidth.SelectedIndex = 1 And SpanInputCheck.PropWidth <> 75 Then SpanInputCheck.MoveProps = False
            If cmbBearerWidth.SelectedIndex = 2 And SpanInputCheck.PropWidth <> 100 Then SpanInputCheck.MoveProps = False
            If cmbBearerWidth.SelectedIndex = 3 And SpanInputCheck.PropWidth <> 150 Then SpanInputCheck.MoveProps = False
            If SpanInputCheck.MoveProps = False Then
                SpanInputCheck.NoofBlocks = 0
            End If
        End If

        ' Stores the chosen width in the same coding used to select the index in the cmbAddProp
        ' handler.
        If cmbBearerWidth.SelectedIndex = 0 Then
            SpanInputCheck.PropWidth = 50
        End If

        If cmbBearerWidth.SelectedIndex = 1 Then
            SpanInputCheck.PropWidth = 75
        End If

        If cmbBearerWidth.SelectedIndex = 2 Then
            SpanInputCheck.PropWidth = 100
        End If

        If cmbBearerWidth.SelectedIndex = 3 Then
            SpanInputCheck.PropWidth = 150
        End If


        Exit Sub
errorhandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub cmbPropSpacing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPropSpacing.SelectedIndexChanged

        On Error GoTo errorhandler

        'Checks if Formwork Input has been changed
        If cmbPropSpacing.SelectedIndex <> 0 And SpanInputCheck.PropSpacing = 1 Then SpanInputCheck.FmwkInputChanged = True
        If cmbPropSpacing.SelectedIndex <> 1 And SpanInputCheck.PropSpacing = 2 Then SpanInputCheck.FmwkInputChanged = True

        'If Input changed then tick cancel and tick flag that form and composite deck design needs to be redone
        If SpanInputCheck.FmwkInputChanged = True Or SpanInputCheck.SpanInputChanged = True Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = Color.Cornsilk
        End If

        ''If change between single and double props change no of blocks to zero
        If SpanInputCheck.MoveProps = True Then
            ' Moving between single and double spacing invalidates any pending prop move.
            If cmbPropSpacing.SelectedIndex = 0 And SpanInputCheck.PropSpacing <> 1 Then SpanInputCheck.MoveProps = False
            If cmbPropSpacing.SelectedIndex = 1 And SpanInputCheck.PropSpacing <> 2 Then SpanInputCheck.MoveProps = False
            If SpanInputCheck.MoveProps = False Then
                SpanInputCheck.NoofBlocks = 0
            End If
        End If


        'SETS VARIABLES BASED ON OPTIONS CHOSEN____________________________________________________________________

        If SpanInputCheck.ProvProp = 1 Then
            ' The code is stored only while propped, and WetConcRes is cleared with it. When
            ' unpropped, the combo is just hidden and the stored code, such as 3 for pans fixed,
            ' is kept.
            If cmbPropSpacing.SelectedIndex = 0 Then SpanInputCheck.PropSpacing = 1
            If cmbPropSpacing.SelectedIndex = 1 Then SpanInputCheck.PropSpacing = 2
            SpanInputCheck.WetConcRes = 0
        ElseIf SpanInputCheck.ProvProp = 0 Then
            lblPropSpacing.Visible = False
            cmbPropSpacing.Visible = False
        End If

        Exit Sub
errorhandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    '**************************************************************************************************************
    Private Sub cmbHPPlusExtra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHPPlusExtra.SelectedIndexChanged


        ' This handler sets no error trap. Index 0 matches the state where both HPPlusExtra and
        ' IntEndContinuity are 1, and index 1 matches any other state. The Visible test stops
        ' changes made while the combo is hidden from flagging input as changed.
        If SpanInputCheck.HPPlusExtra = 1 And SpanInputCheck.IntEndContinuity = 1 And cmbHPPlusExtra.SelectedIndex <> 0 And cmbHPPlusExtra.Visible = True Then SpanInputCheck.FmwkInputChanged = True
        If (SpanInputCheck.HPPlusExtra = 0 Or SpanInputCheck.IntEndContinuity = 0) And cmbHPPlusExtra.SelectedIndex <> 1 And cmbHPPlusExtra.Visible = True Then SpanInputCheck.FmwkInputChanged = True

        'If Input changed then tick cancel and tick flag that form and composite deck design needs to be redone
        If SpanInputCheck.FmwkInputChanged = True Or SpanInputCheck.SpanInputChanged = True Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = Color.Cornsilk
        End If

        ' Index 0 turns end continuity on only when HPPlusExtra is 1.
        If SpanInputCheck.HPPlusExtra = 1 And cmbHPPlusExtra.SelectedIndex = 0 Then SpanInputCheck.IntEndContinuity = 1

        ' Otherwise the combo is forced to index 1. That re-raises this handler once, and the
        ' second pass assigns the same index, so no further event fires.
        If SpanInputCheck.HPPlusExtra = 0 Or cmbHPPlusExtra.SelectedIndex = 1 Then
            SpanInputCheck.IntEndContinuity = 0
            cmbHPPlusExtra.SelectedIndex = 1
        End If

    End Sub

    Private Sub cmbFrameWidth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFrameWidth.SelectedIndexChanged


        'Checks if Formwork Input has been changed
        If SpanInputCheck.PropType = 2 Then
            ' Frame width codes depend on prop type: 1 to 4 for type 2 and 7 to 8 for type 3. A
            ' stored code that disagrees with the new index flags a change.
            If cmbFrameWidth.SelectedIndex <> 0 And SpanInputCheck.PropFrameWidth = 1 Then SpanInputCheck.FmwkInputChanged = True
            If cmbFrameWidth.SelectedIndex <> 1 And SpanInputCheck.PropFrameWidth = 2 Then SpanInputCheck.FmwkInputChanged = True
            If cmbFrameWidth.SelectedIndex <> 2 And SpanInputCheck.PropFrameWidth = 3 Then SpanInputCheck.FmwkInputChanged = True
            If cmbFrameWidth.SelectedIndex <> 3 And SpanInputCheck.PropFrameWidth = 4 Then SpanInputCheck.FmwkInputChanged = True
        End If

        If SpanInputCheck.PropType = 3 Then
            If cmbFrameWidth.SelectedIndex <> 0 And SpanInputCheck.PropFrameWidth = 7 Then SpanInputCheck.FmwkInputChanged = True
            If cmbFrameWidth.SelectedIndex <> 1 And SpanInputCheck.PropFrameWidth = 8 Then SpanInputCheck.FmwkInputChanged = True
        End If

        If SpanInputCheck.FmwkInputChanged = True Or SpanInputCheck.SpanInputChanged = True Then
            CompositeInput.Visible = False
            FmwkCalc.BackColor = Color.Cornsilk
        End If


        ' The error trap starts only here, so an error in the checks above leaves the handler
        ' instead of reaching errorhandler.
        On Error GoTo errorhandler

        If SpanInputCheck.MoveProps = True Then 'Could occur when props moved into other slab, but not moved back to original
            If SpanInputCheck.PropType = 2 Then
                ' Under MoveProps, any frame width that differs from the stored code cancels the
                ' move. The block count is then reset below.
                If cmbFrameWidth.SelectedIndex = 0 And SpanInputCheck.PropFrameWidth <> 1 Then SpanInputCheck.MoveProps = False
                If cmbFrameWidth.SelectedIndex = 1 And SpanInputCheck.PropFrameWidth <> 2 Then SpanInputCheck.MoveProps = False
                If cmbFrameWidth.SelectedIndex = 2 And SpanInputCheck.PropFrameWidth <> 3 Then SpanInputCheck.MoveProps = False
                If cmbFrameWidth.SelectedIndex = 3 And SpanInputCheck.PropFrameWidth <> 4 Then SpanInputCheck.MoveProps = False
            Else
                If SpanInputCheck.PropType = 3 Then
                    If cmbFrameWidth.SelectedIndex = 0 And SpanInputCheck.PropFrameWidth <> 7 Then SpanInputCheck.MoveProps = False
                    If cmbFrameWidth.SelectedIndex = 1 And SpanInputCheck.PropFrameWidth <> 8 Then SpanInputCheck.MoveProps = False
                End If
            End If
            If SpanInputCheck.MoveProps = False Then
                SpanInputCheck.NoofBlocks = 0
            End If
        End If

        ' Frame width is stored only while propped. Unpropped selections change nothing, and the
        ' propped state also clears continuity and hides FrmHPPlusExtra.
        If SpanInputCheck.ProvProp = 1 Then
            SpanInputCheck.IntEndContinuity = 0
            FrmHPPlusExtra.Visible = False
            If SpanInputCheck.PropType = 2 Then
                SpanInputCheck.WetConcRes = 0
                ' For example, index 2 under type 2 stores code 3, and index 1 under type 3 stores
                ' code 8.
                If cmbFrameWidth.SelectedIndex = 0 Then SpanInputCheck.PropFrameWidth = 1
                If cmbFrameWidth.SelectedIndex = 1 Then SpanInputCheck.PropFrameWidth = 2
                If cmbFrameWidth.SelectedIndex = 2 Then SpanInputCheck.PropFrameWidth = 3
                If cmbFrameWidth.SelectedIndex = 3 Then SpanInputCheck.PropFrameWidth = 4

            End If
            If SpanInputCheck.PropType = 3 Then
                SpanInputCheck.WetConcRes = 0
                If cmbFrameWidth.SelectedIndex = 0 Then SpanInputCheck.PropFrameWidth = 7
                If cmbFrameWidth.SelectedIndex = 1 Then SpanInputCheck.PropFrameWidth = 8
            End If

        Else
        End If

        Exit Sub
errorhandler:
        ' Same error handling as the other handlers: a cancel exits quietly, and anything else is
        ' reported and followed by SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

        Exit Sub
    End Sub

End Class
