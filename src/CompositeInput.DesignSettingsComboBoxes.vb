' Event handlers of the composite-slab input form that turn combo-box selections and superimposed
' dead load entries into shared design settings, such as location, exposure, moment
' redistribution, fire reinforcement and crack-control options. Every handler returns at once
' while InitializeCompositeInput is False, then maps the selected index onto flags and strings
' that other code reads. Several handlers set another combo box's SelectedIndex, which raises that
' control's own handler in turn. The crack-control handlers recompute kcs through CALCkcs and
' write each span's value back to txtkcs. Each handler shares one error path that ignores the
' cancel message, shows any other error and saves the project.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared Validating handler for the ten superimposed dead load boxes; when span 1's value is
    ''' edited on a multi-span slab, it offers to copy that value to every other span.
    ''' </summary>
    Private Sub _txtSuperDeadLoad_3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtSuperDeadLoad_1.Validating, _txtSuperDeadLoad_2.Validating, _txtSuperDeadLoad_3.Validating, _txtSuperDeadLoad_4.Validating, _txtSuperDeadLoad_5.Validating, _txtSuperDeadLoad_6.Validating, _txtSuperDeadLoad_7.Validating, _txtSuperDeadLoad_8.Validating, _txtSuperDeadLoad_9.Validating, _txtSuperDeadLoad_10.Validating
        If InitializeCompositeInput = False Then Exit Sub
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ControlPrefix As String = "_txtSuperDeadLoad_"
        ' The span number is the text after the control prefix, so "_txtSuperDeadLoad_10" gives
        ' the substring "10" and an index of 10; txtSuperDeadLoad is then addressed with that same
        ' 1-based index.
        Dim index As Short = CInt(eventSender.name.substring(ControlPrefix.Length, eventSender.name.length - ControlPrefix.Length))
        On Error GoTo ErrHand
        Dim response As Short
        ' The prompt needs NoSuperDeadLoadChange already equal to 1, an edit of span 1 and more
        ' than one span. Any validation that doesn't meet all three sets the flag to 1, so an
        ' earlier pass must arm it before the prompt can appear.
        If NoSuperDeadLoadChange = 1 And index = 1 And NoofSpans > 1 Then
            ' No prompt is shown unless the text differs from OldValue, so leaving span 1
            ' unchanged copies nothing.
            If OldValue <> txtSuperDeadLoad(index).Text Then
                response = MsgBox("Do you want all superimposed dead load values to change?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
                Call ForceMouseUp()
                ' 6 is the Yes result of a YesNo message box; on No, the other spans keep their
                ' own values.
                If response = 6 Then
                    ' Copies run from span 2 up to NoofSpans, so only boxes up to the current span
                    ' count are overwritten.
                    For x As Short = 2 To NoofSpans
                        txtSuperDeadLoad(x).Text = txtSuperDeadLoad(1).Text
                    Next x
                End If
            End If
        Else
            NoSuperDeadLoadChange = 1
        End If
        GoTo EventExitSub
ErrHand:
        ' The cancel message is matched by its text and exits silently; any other error is shown,
        ' followed by the advice message, and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then GoTo EventExitSub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
EventExitSub:
        ' Cancel is read at entry and written back unchanged, so this handler never blocks the
        ' focus change itself.
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Maps selection 0, 1 and 2 to ThisLocation 1, 2 and 3; any other index, such as -1 when
    ''' nothing is selected, leaves ThisLocation as it was.
    ''' </summary>
    Private Sub cmbBuildLocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBuildLocation.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        If cmbBuildLocation.SelectedIndex = 0 Then ThisLocation = 1
        If cmbBuildLocation.SelectedIndex = 1 Then ThisLocation = 2
        If cmbBuildLocation.SelectedIndex = 2 Then ThisLocation = 3
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
    ''' <summary>
    ''' The meaning of each index depends on DesignStandard. Under "AS", indexes 0 to 3 give
    ''' Interior, Arid, Temperate and Tropical; under "BS", 0 and 1 give Internal and External. With
    ''' any other standard, index 1 still falls to the Else branch and gives "Arid", while index 0
    ''' sets nothing.
    ''' </summary>
    Private Sub cmbExposure_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExposure.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        If cmbExposure.SelectedIndex = 0 Then
            If DesignStandard = "AS" Then
                Exposure = "Interior"
            End If
            If DesignStandard = "BS" Then
                Exposure = "Internal"
            End If
        End If
        If cmbExposure.SelectedIndex = 1 Then
            If DesignStandard = "BS" Then
                Exposure = "External"
            Else
                Exposure = "Arid"
            End If
        End If
        If DesignStandard = "AS" Then
            If cmbExposure.SelectedIndex = 2 Then Exposure = "Temperate"
            If cmbExposure.SelectedIndex = 3 Then Exposure = "Tropical"
        End If
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Index 0 sets DeckIncluded to 1 and index 1 sets it to 0, so the flag is the reverse of the
    ''' list position.
    ''' </summary>
    Private Sub cmbDeckFireReo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDeckFireReo.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        If cmbDeckFireReo.SelectedIndex = 0 Then DeckIncluded = 1
        If cmbDeckFireReo.SelectedIndex = 1 Then DeckIncluded = 0
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Stores ShrinkReoFire as the list position plus one: index 0 gives 1 and index 1 gives 2.
    ''' </summary>
    Private Sub cmbShrinkFireReo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShrinkFireReo.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        If cmbShrinkFireReo.SelectedIndex = 0 Then ShrinkReoFire = 1
        If cmbShrinkFireReo.SelectedIndex = 1 Then ShrinkReoFire = 2
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Decides MomRedist from the selection and span count, rejects redistribution that the span
    ''' count or reinforcement ductility rules out, and then shows or hides the
    ''' shrinkage-reinforcement redistribution option.
    ''' </summary>
    Private Sub cmbRedist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRedist.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        ' These two lines together force MomRedist to 0 for a single span whatever was chosen; for
        ' example, index 0 with NoofSpans = 1 fails the first test and passes the second.
        If cmbRedist.SelectedIndex = 0 And NoofSpans > 1 Then MomRedist = 1
        If cmbRedist.SelectedIndex = 1 Or NoofSpans = 1 Then MomRedist = 0
        If cmbRedist.SelectedIndex = 0 And NoofSpans = 1 Then
            Dim Response As String
            Response = MsgBox("Moment redistribution is not possible for a single span.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            ' Setting the index back to 1 raises this handler again, and that inner run sets
            ' MomRedist to 0 and hides the shrink-redistribution controls before the outer run
            ' continues.
            cmbRedist.SelectedIndex = 1
        End If
        If MomRedist = 1 Then
            TRY_Renamed = 1
            If DesignStandard = "AS" Then
                ' Under "AS", the ductility of NegReoDuctility is checked from span 2 upward; one
                ' "Low" entry is enough to clear TRY_Renamed and refuse redistribution.
                For I As Integer = 2 To NoofSpans
                    If NegReoDuctility(I) = "Low" Then
                        TRY_Renamed = 0
                    End If
                Next
                If TRY_Renamed = 0 Then
                    ' Both branches reset the combo box and MomRedist; only the wording of the
                    ' message depends on whether Standard is "Amended".
                    If Standard = "Amended" Then
                        Dim Response As String
                        Response = MsgBox("Moment redistribution is not possible with low ductility main reinforcement.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        cmbRedist.SelectedIndex = 1
                        MomRedist = 0
                    Else
                        Dim Response As String
                        Response = MsgBox("Moment redistribution is not possible with low ductility reinforcement.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        cmbRedist.SelectedIndex = 1
                        MomRedist = 0
                    End If
                End If
            Else

            End If
            ' The shrink-redistribution choice is offered only for amended "AS" designs whose
            ' crack-control mesh is low ductility and placed at the top; in every other case those
            ' controls are hidden and ShrinkReoRedist is reset to 0.
            If DesignStandard = "AS" And Standard = "Amended" Then
                If DuctileMesh = "Low" And CrackControlReoPos = "Top" Then
                    lblShrinkRedist.Visible = True
                    cmbShrinkRedist.Visible = True
                    ' An unset ShrinkReoRedist of 0 defaults to 2, and the combo box is then
                    ' aligned to the stored value: 1 selects index 0 and 2 selects index 1.
                    If ShrinkReoRedist = 0 Then
                        ShrinkReoRedist = 2
                    End If
                    If ShrinkReoRedist = 1 Then
                        ' Changing this index raises cmbShrinkRedist's handler, which under "AS"
                        ' writes the same value back to ShrinkReoRedist.
                        cmbShrinkRedist.SelectedIndex = 0
                    Else
                        If ShrinkReoRedist = 0 Then ShrinkReoRedist = 2
                        cmbShrinkRedist.SelectedIndex = 1
                    End If
                Else
                    lblShrinkRedist.Visible = False
                    cmbShrinkRedist.Visible = False
                    ShrinkReoRedist = 0
                End If
            End If
        Else
            lblShrinkRedist.Visible = False
            cmbShrinkRedist.Visible = False
            ShrinkReoRedist = 0
        End If
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Under "AS", index 0 stores 1 and index 1 stores 2; with other standards, ShrinkReoRedist is
    ''' left unchanged.
    ''' </summary>
    Private Sub cmbShrinkRedist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShrinkRedist.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        If DesignStandard = "AS" Then
            If cmbShrinkRedist.SelectedIndex = 0 Then ShrinkReoRedist = 1
            If cmbShrinkRedist.SelectedIndex = 1 Then ShrinkReoRedist = 2
        End If
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Only "AS" designs record the flexural crack-control choice, as 1 or 2 for index 0 or 1;
    ''' other standards keep the previous FlexCrackControl.
    ''' </summary>
    Private Sub cmbFlexCrackControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFlexCrackControl.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        If DesignStandard = "AS" Then
            If cmbFlexCrackControl.SelectedIndex = 0 Then FlexCrackControl = 1
            If cmbFlexCrackControl.SelectedIndex = 1 Then FlexCrackControl = 2
        Else
        End If
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Only amended "AS" designs act on the restraint choice. They record whether the choice
    ''' differs from the current CompDesMtd, store the new method, show or hide the
    ''' degree-of-crack-control input, and refresh kcs for every span.
    ''' </summary>
    Private Sub cmbRestraint_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRestraint.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        If DesignStandard = "BS" Then
        Else
            If DesignStandard = "AS" And Standard = "Amended" Then
                ' CrackControlReoChanged becomes 1 when the new selection differs from the stored
                ' method. A stored "Single" or "Continuous" counts as a change for either
                ' selection; for example, a stored "Unrestrained" with index 0 gives 0.
                If (CompDesMtd = "Unrestrained" Or CompDesMtd = "Single" Or CompDesMtd = "Continuous") And cmbRestraint.SelectedIndex = 1 Then
                    CrackControlReoChanged = 1
                ElseIf (CompDesMtd = "Restrained" Or CompDesMtd = "Single" Or CompDesMtd = "Continuous") And cmbRestraint.SelectedIndex = 0 Then
                    CrackControlReoChanged = 1
                Else
                    CrackControlReoChanged = 0
                End If
                If cmbRestraint.SelectedIndex = 0 Then CompDesMtd = "Unrestrained"
                If cmbRestraint.SelectedIndex = 1 Then CompDesMtd = "Restrained"
                If CompDesMtd = "Unrestrained" Then
                    lblDegCC.Visible = False
                    cmbDegCC.Visible = False
                    CrackControl = "Minor"
                    ' Setting index 0 raises cmbDegCC's handler, which records the degree and
                    ' recomputes kcs as well.
                    cmbDegCC.SelectedIndex = 0
                Else
                    lblDegCC.Visible = True
                    cmbDegCC.Visible = True
                End If
                ShowCompositeinput = 1
                ' kcs is recalculated only when the concrete strengths of both the first and the
                ' last span are positive; otherwise the boxes show the kcs values already held.
                If ConcStrength(1) > 0 And ConcStrength(NoofSpans) > 0 Then
                    Call CALCkcs()
                End If
                For I As Short = 1 To NoofSpans
                    ' A kcs of exactly 2 is shown as it stands; any other value is rounded to
                    ' three decimals, so 0.8234 becomes Int(823.4 + 0.5) / 1000 = 0.823.
                    If kcs(I) = 2 Then
                        txtkcs(I).Text = CStr(kcs(I))
                    Else
                        txtkcs(I).Text = CStr(Int(kcs(I) * 1000 + 0.5) / 1000)
                    End If
                Next
                Call Me.Refresh()
            End If
        End If
        If cmbRestraint.SelectedIndex = 0 And MomRedist = 1 And DesignStandard = "BS" Then
        End If
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Records whether the degree of crack control changed, stores it as Minor, Moderate or Strong
    ''' for index 0, 1 or 2, and refreshes kcs.
    ''' </summary>
    Private Sub cmbDegCC_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDegCC.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        ' And is evaluated before Or, so each test is (stored degree And index) Or a single index;
        ' for example, index 2 sets the flag in the first branch whatever CrackControl holds.
        If CrackControl = "Minor" And cmbDegCC.SelectedIndex = 1 Or cmbDegCC.SelectedIndex = 2 Then
            CrackControlReoChanged = 1
        ElseIf CrackControl = "Moderate" And cmbDegCC.SelectedIndex = 0 Or cmbDegCC.SelectedIndex = 2 Then
            CrackControlReoChanged = 1
        ElseIf CrackControl = "Strong" And cmbDegCC.SelectedIndex = 1 Or cmbDegCC.SelectedIndex = 0 Then
            CrackControlReoChanged = 1
        Else
            CrackControlReoChanged = 0
        End If
        If cmbDegCC.SelectedIndex = 0 Then CrackControl = "Minor"
        If cmbDegCC.SelectedIndex = 1 Then CrackControl = "Moderate"
        If cmbDegCC.SelectedIndex = 2 Then CrackControl = "Strong"
        ShowCompositeinput = 1
        ' CALCkcs runs only for "AS", but the display loop below always runs and shows whatever
        ' kcs holds for spans 1 to NoofSpans.
        If DesignStandard = "AS" Then
            Call CALCkcs()
        End If
        For I As Short = 1 To NoofSpans
            If kcs(I) = 2 Then
                txtkcs(I).Text = CStr(kcs(I))
            Else
                txtkcs(I).Text = CStr(Int(kcs(I) * 1000 + 0.5) / 1000)
            End If
        Next
        Call Me.Refresh()
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Records whether the crack-control reinforcement moved between top and bottom, stores the new
    ''' position, and derives from it the visibility of the redistribution and fire-reinforcement
    ''' frames and of the shrink-redistribution option.
    ''' </summary>
    Private Sub cmbCCPos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCCPos.SelectedIndexChanged
        If InitializeCompositeInput = False Then Exit Sub
        On Error GoTo ErrHand
        If CrackControlReoPos = "Top" And cmbCCPos.SelectedIndex = 1 Then
            CrackControlReoChanged = 1
        ElseIf CrackControlReoPos = "Bottom" And cmbCCPos.SelectedIndex = 0 Then
            CrackControlReoChanged = 1
        Else
            CrackControlReoChanged = 0
        End If
        If cmbCCPos.SelectedIndex = 0 Then CrackControlReoPos = "Top"
        If cmbCCPos.SelectedIndex = 1 Then CrackControlReoPos = "Bottom"
        ' Bottom placement always shows the redistribution frame. Top placement shows it for
        ' "Normal" mesh, and for "Low" mesh hides it and sets MomRedist to 0 without changing
        ' cmbRedist's selection.
        If CrackControlReoPos = "Bottom" Then
            frmRedist.Visible = True
        End If
        If CrackControlReoPos = "Top" Then
            If DuctileMesh = "Normal" Then
                frmRedist.Visible = True
            End If
            If DuctileMesh = "Low" Then
                MomRedist = 0
                frmRedist.Visible = False
            End If
        End If
        ' For a single span with low-ductility mesh, top placement hides the shrinkage
        ' fire-reinforcement frame, and bottom placement shows it again only when FireResPeriod is
        ' above 0.
        If NoofSpans = 1 And DuctileMesh = "Low" Then
            If CrackControlReoPos = "Top" Then
                If frmShrinkReoFire.Visible = True Then frmShrinkReoFire.Visible = False
            Else
                If frmShrinkReoFire.Visible = False And FireResPeriod > 0 Then frmShrinkReoFire.Visible = True
            End If
        End If
        ShowCompositeinput = 1
        If DesignStandard = "AS" Then
            Call CALCkcs()
        End If
        For I As Short = 1 To NoofSpans
            If kcs(I) = 2 Then
                txtkcs(I).Text = CStr(kcs(I))
            Else
                txtkcs(I).Text = CStr(Int(kcs(I) * 1000 + 0.5) / 1000)
            End If
        Next
        Call Me.Refresh()
        ' Under amended "AS", every hidden case stores ShrinkReoRedist = 2 and selects index 1,
        ' which raises cmbShrinkRedist's handler and writes the same value back.
        If DesignStandard = "AS" And Standard = "Amended" Then
            If CrackControlReoPos = "Bottom" Then
                lblShrinkRedist.Visible = False
                cmbShrinkRedist.Visible = False
                ShrinkReoRedist = 2
                cmbShrinkRedist.SelectedIndex = 1
            Else
                ' MomRedist here already reflects the reset made above for top low-ductility mesh,
                ' so that case falls into this hidden branch.
                If MomRedist = 0 Or DuctileMesh = "Normal" Then
                    lblShrinkRedist.Visible = False
                    cmbShrinkRedist.Visible = False
                    ShrinkReoRedist = 2
                    cmbShrinkRedist.SelectedIndex = 1
                Else
                    lblShrinkRedist.Visible = True
                    cmbShrinkRedist.Visible = True
                    ' When the option is shown, an existing choice of 1 or 2 is kept, and only an
                    ' unset 0 is defaulted to 2.
                    If ShrinkReoRedist = 0 Then
                        ShrinkReoRedist = 2
                        cmbShrinkRedist.SelectedIndex = 1
                    End If
                End If
            End If
        End If
        Exit Sub
ErrHand:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()
        Exit Sub
    End Sub
End Class
