' Reacts to selection changes on the composite slab input form by copying each combo box index
' into a shared setting, such as restraint, crack control level, reinforcement position, mesh type
' or exposure. Before overwriting a setting, several handlers compare the old value with the new
' index and set CrackControlReoChanged to 1 when they differ. Handlers that affect kcs call
' CALCkcs and write each span's result back to txtkcs. Under the AS Amended standard they also
' show or hide the shrinkage redistribution and fire reinforcement controls. Every handler returns
' at once while InitializeCompositeInput is False, and runtime errors go to a shared block that
' reports the message and calls SaveProject.
Option Strict Off
Option Explicit On
Partial Public Class CompositeInput
	Inherits System.Windows.Forms.Form

	Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		On Error GoTo PrintErr
		Exit Sub

PrintErr:
		' An error whose text equals the cancel message ends the handler quietly; any other error
		' is shown, followed by an advisory message, and then SaveProject writes out the project
		' data.
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

	Private Sub optCompDesMtd_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
		' Checked is read late bound, which Option Strict Off allows; the work runs only when the
		' sender becomes checked, so the control being unchecked does nothing.
		If eventSender.Checked Then

			On Error GoTo optCheckedErr

			If DesignStandard <> "BS" Then
				If DesignStandard = "AS" And Standard = "Amended" Then
					' The flag is computed from the old CompDesMtd before it is remapped below;
					' Single and Continuous appear in both cases, so they give 1 for index 0 or 1,
					' while stored Restrained with index 1 matches neither case and gives 0.
					Select Case True
						Case (CompDesMtd = "Unrestrained" Or CompDesMtd = "Single" Or CompDesMtd = "Continuous") And cmbRestraint.SelectedIndex = 1
							CrackControlReoChanged = 1
						Case (CompDesMtd = "Restrained" Or CompDesMtd = "Single" Or CompDesMtd = "Continuous") And cmbRestraint.SelectedIndex = 0
							CrackControlReoChanged = 1
						Case Else
							CrackControlReoChanged = 0
					End Select

					' Only this AS Amended branch remaps CompDesMtd from the combo: index 0 gives
					' Unrestrained and index 1 Restrained, and any other index leaves it as it
					' was.
					If cmbRestraint.SelectedIndex = 0 Then CompDesMtd = "Unrestrained"
					If cmbRestraint.SelectedIndex = 1 Then CompDesMtd = "Restrained"

					' Unrestrained hides the degree-of-crack-control choice and forces it back to
					' Minor at index 0, so the hidden control cannot keep a stronger level.
					If CompDesMtd = "Unrestrained" Then
						lblDegCC.Visible = False
						cmbDegCC.Visible = False
						CrackControl = "Minor"
						cmbDegCC.SelectedIndex = 0
					Else
						cmbDegCC.Visible = True
						lblDegCC.Visible = True
					End If
					ShowCompositeinput = 1

					' kcs is recomputed only when the first and last spans both have a concrete
					' strength above zero; otherwise the existing kcs values are simply
					' redisplayed.
					If ConcStrength(1) > 0 And ConcStrength(NoofSpans) > 0 Then CALCkcs()
					Dim c As Short
					For c = 1 To NoofSpans
						' A kcs of exactly 2 is shown as stored, and other values are rounded half
						' up to three decimals, e.g. 0.8564 gives Int(856.4 + 0.5) / 1000 = 0.856.
						If kcs(c) = 2 Then
							txtkcs(c).Text = CStr(kcs(c))
						Else
							txtkcs(c).Text = CStr(Int(kcs(c) * 1000 + 0.5) / 1000)
						End If
					Next c

					Refresh()
				End If
			End If

			' Under BS, restraint index 0 with moment redistribution on is rejected: a single span
			' turns redistribution off instead, while several spans switch the restraint combo
			' back to index 1 and CompDesMtd to Continuous.
			If cmbRestraint.SelectedIndex = 0 And MomRedist = 1 And DesignStandard = "BS" Then
				If NoofSpans = 1 Then
					msg = CStr(MsgBox("Cannot have moment redistribution for a single span", , "Obsatra JalroLia® Slab Designer™"))
					cmbRedist.SelectedIndex = 1
					MomRedist = 0
				Else
					msg = CStr(MsgBox("Cannot have moment redistribution for series of simple spans", , "Obsatra JalroLia® Slab Designer™"))
					cmbRestraint.SelectedIndex = 1
					CompDesMtd = "Continuous"
				End If
			End If
		End If

		Exit Sub
optCheckedErr:
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

	Private Sub optCrackControl_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
		If eventSender.Checked Then

			On Error GoTo optCheckedErr

			'Changed to select case to make code more readable
			Select Case True
				' Compared before CrackControl is overwritten: the flag is 1 when the stored level
				' and the chosen index differ, e.g. stored Moderate with index 2 gives 1, while
				' stored Moderate with index 1 gives 0.
				Case CrackControl = "Minor" And (cmbDegCC.SelectedIndex = 1 Or cmbDegCC.SelectedIndex = 2)
					CrackControlReoChanged = 1
				Case CrackControl = "Moderate" And (cmbDegCC.SelectedIndex = 0 Or cmbDegCC.SelectedIndex = 2)
					CrackControlReoChanged = 1
				Case CrackControl = "Strong" And (cmbDegCC.SelectedIndex = 1 Or cmbDegCC.SelectedIndex = 0)
					CrackControlReoChanged = 1
				Case Else
					CrackControlReoChanged = 0
			End Select

			' Indices 0, 1 and 2 map to Minor, Moderate and Strong; any other index keeps the old
			' level.
			If cmbDegCC.SelectedIndex = 0 Then CrackControl = "Minor"
			If cmbDegCC.SelectedIndex = 1 Then CrackControl = "Moderate"
			If cmbDegCC.SelectedIndex = 2 Then CrackControl = "Strong"

			ShowCompositeinput = 1

			' Unlike the restraint handler, this runs CALCkcs under AS without checking the
			' concrete strengths first.
			If DesignStandard = "AS" Then CALCkcs()
			Dim c As Short
			For c = 1 To NoofSpans
				If kcs(c) = 2 Then
					txtkcs(c).Text = CStr(kcs(c))
				Else
					txtkcs(c).Text = CStr(Int(kcs(c) * 1000 + 0.5) / 1000)
				End If
			Next c
			Refresh()
		End If
		Exit Sub
optCheckedErr:
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

	Private Sub optCrackControlReoPos_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
		If eventSender.Checked Then

			On Error GoTo optCheckedErr

			Select Case True
				' The flag is 1 only when the position actually flips, stored Top to index 1 or
				' stored Bottom to index 0, and it is computed before CrackControlReoPos is
				' overwritten.
				Case CrackControlReoPos = "Top" And cmbCCPos.SelectedIndex = 1
					CrackControlReoChanged = 1
				Case CrackControlReoPos = "Bottom" And cmbCCPos.SelectedIndex = 0
					CrackControlReoChanged = 1
				Case Else
					CrackControlReoChanged = 0
			End Select

			If cmbCCPos.SelectedIndex = 0 Then CrackControlReoPos = "Top"
			If cmbCCPos.SelectedIndex = 1 Then CrackControlReoPos = "Bottom"

			' For one span with Low mesh, top reinforcement hides the shrinkage fire panel, and
			' bottom reinforcement shows it again only when FireResPeriod is above zero.
			If NoofSpans = 1 Then
				If DuctileMesh = "Low" Then
					If CrackControlReoPos = "Top" Then
						If frmShrinkReoFire.Visible Then frmShrinkReoFire.Visible = False
					Else
						If Not frmShrinkReoFire.Visible Then
							If FireResPeriod > 0 Then frmShrinkReoFire.Visible = True
						End If
					End If
				End If
			End If

			ShowCompositeinput = 1

			If DesignStandard = "AS" Then CALCkcs()
			Dim c As Short
			For c = 1 To NoofSpans
				If kcs(c) = 2 Then
					txtkcs(c).Text = CStr(kcs(c))
				Else
					txtkcs(c).Text = CStr(Int(kcs(c) * 1000 + 0.5) / 1000)
				End If
			Next c
			Refresh()
			' Bottom reinforcement always hides shrinkage redistribution; top reinforcement shows
			' it only when MomRedist is nonzero and the mesh is not Normal.
			If DesignStandard = "AS" And Standard = "Amended" Then
				If CrackControlReoPos = "Bottom" Then
					lblShrinkRedist.Visible = False
					cmbShrinkRedist.Visible = False
					' Storing 2 together with index 1 matches the mapping in
					' optShrinkReoRedist_CheckedChanged, so the hidden combo and the stored value
					' agree.
					ShrinkReoRedist = 2
					cmbShrinkRedist.SelectedIndex = 1
				Else
					If MomRedist = 0 Or DuctileMesh = "Normal" Then
						lblShrinkRedist.Visible = False
						cmbShrinkRedist.Visible = False
						ShrinkReoRedist = 2
						cmbShrinkRedist.SelectedIndex = 1
					Else
						lblShrinkRedist.Visible = True
						cmbShrinkRedist.Visible = True
						' 0 is treated as unset and defaults to 2 with index 1, while an existing
						' 1 or 2 is kept.
						If ShrinkReoRedist = 0 Then
							ShrinkReoRedist = 2
							cmbShrinkRedist.SelectedIndex = 1
						End If
					End If
				End If
			End If
		End If
		Exit Sub
optCheckedErr:
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

	Private Sub optDeckFireReo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
		If eventSender.Checked Then

			On Error GoTo optCheckedErr

			' The mapping is inverted: index 0 sets DeckIncluded to 1 and index 1 sets it to 0.
			If cmbDeckFireReo.SelectedIndex = 0 Then DeckIncluded = 1
			If cmbDeckFireReo.SelectedIndex = 1 Then DeckIncluded = 0
		End If
		Exit Sub
optCheckedErr:
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

	Private Sub OptPointLine_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
	End Sub

	Private Sub optShrinkReoFire_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
		If eventSender.Checked Then

			On Error GoTo optCheckedErr

			' Index 0 stores 1 and index 1 stores 2, the same pairing the mesh type handler uses
			' when it defaults ShrinkReoFire to 2 at index 1.
			If cmbShrinkFireReo.SelectedIndex = 0 Then ShrinkReoFire = 1
			If cmbShrinkFireReo.SelectedIndex = 1 Then ShrinkReoFire = 2
		End If
		Exit Sub
optCheckedErr:
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

	Private Sub optExposure_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
		If eventSender.Checked Then

			On Error GoTo optCheckedErr

			' Index 0 means Interior under AS and Internal under BS, and index 1 means External
			' under BS and Arid otherwise. Indices 2 and 3 are mapped only under AS, so under
			' another standard index 0 leaves Exposure unchanged.
			If cmbExposure.SelectedIndex = 0 Then
				If DesignStandard = "AS" Then Exposure = "Interior"
				If DesignStandard = "BS" Then Exposure = "Internal"
			End If
			If cmbExposure.SelectedIndex = 1 Then
				If DesignStandard = "BS" Then Exposure = "External" Else Exposure = "Arid"
			End If
			If DesignStandard = "AS" Then
				If cmbExposure.SelectedIndex = 2 Then Exposure = "Temperate"
				If cmbExposure.SelectedIndex = 3 Then Exposure = "Tropical"
			End If
		End If
		Exit Sub
optCheckedErr:
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

	Private Sub optFlexCrackControl_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
		If eventSender.Checked Then

			On Error GoTo optCheckedErr

			' Only AS stores a value, with index 0 giving 1 and index 1 giving 2; under other
			' standards the selection leaves FlexCrackControl unchanged.
			If DesignStandard = "AS" Then
				If cmbFlexCrackControl.SelectedIndex = 0 Then FlexCrackControl = 1
				If cmbFlexCrackControl.SelectedIndex = 1 Then FlexCrackControl = 2
			Else
			End If
		End If
		Exit Sub
optCheckedErr:
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

	Private Sub optShrinkReoRedist_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
		If eventSender.Checked Then

			On Error GoTo optCheckedErr

			' As with the flexural setting, only AS stores the choice, so other standards keep the
			' previous ShrinkReoRedist.
			If DesignStandard = "AS" Then
				If cmbShrinkRedist.SelectedIndex = 0 Then ShrinkReoRedist = 1
				If cmbShrinkRedist.SelectedIndex = 1 Then ShrinkReoRedist = 2

			End If
		End If
		Exit Sub
optCheckedErr:
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

	Private Sub optMeshType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If Not InitializeCompositeInput Then Exit Sub
		If eventSender.Checked Then

			On Error GoTo optCheckedErr
			Dim i As Integer

			Select Case True
				' The flag is 1 only when the mesh type actually changes between Normal and Low,
				' and it is compared before DuctileMesh is reassigned.
				Case DuctileMesh = "Normal" And cmbMeshType.SelectedIndex = 1
					CrackControlReoChanged = 1
				Case DuctileMesh = "Low" And cmbMeshType.SelectedIndex = 0
					CrackControlReoChanged = 1
				Case Else
					CrackControlReoChanged = 0
			End Select

			If cmbMeshType.SelectedIndex = 0 Then DuctileMesh = "Normal"
			If cmbMeshType.SelectedIndex = 1 Then DuctileMesh = "Low"

			' Both size lists start with a Choose size placeholder at index 0. The overall size
			' combo and every span combo from 1 to NoofSpans are cleared and refilled with the
			' same list, so an earlier size selection is lost when the type changes.
			If cmbMeshType.SelectedIndex = 0 Then
				DuctileMesh = "Normal"
				Dim MeshPanel() As Object = {"Choose size", "ARCN102", "ARCN101.5", "ARCN101", "2 of ARCN101", "3 of ARCN101"}
				cmbMeshSize.Items.Clear()
				cmbMeshSize.Items.AddRange(MeshPanel)
				For i = 1 To NoofSpans
					'modified 20 August 2002
					cmbMeshSpan(i).Items.Clear()
					cmbMeshSpan(i).Items.AddRange(MeshPanel)
				Next i
			End If

			If cmbMeshType.SelectedIndex = 1 Then
				DuctileMesh = "Low"
				Dim MeshPanel() As Object = {"Choose size", "SL62", "SL72", "SL82", "SL92", "SL102", "RL718", "RL818", "RL918", "RL1018", "RL1118", "RL1218", "2 of RL1218"}
				cmbMeshSize.Items.Clear()
				cmbMeshSize.Items.AddRange(MeshPanel)
				'modified 20 August 2002
				For i = 1 To NoofSpans
					cmbMeshSpan(i).Items.Clear()
					cmbMeshSpan(i).Items.AddRange(MeshPanel)
				Next i
			End If

			ShowCompositeinput = 1
			If DesignStandard = "AS" Then CALCkcs()
			Dim c As Short
			For c = 1 To NoofSpans
				If kcs(c) = 2 Then
					txtkcs(c).Text = CStr(kcs(c))
				Else
					txtkcs(c).Text = CStr(Int(kcs(c) * 1000 + 0.5) / 1000)
				End If
			Next c
			Refresh()
			' Normal mesh hides both the redistribution and fire reinforcement controls. Low mesh
			' shows redistribution only for top reinforcement with MomRedist equal to 1, and
			' otherwise hides it and stores 2 without moving the combo.
			If DesignStandard = "AS" And Standard = "Amended" Then
				If DuctileMesh = "Normal" Then
					lblShrinkRedist.Visible = False
					cmbShrinkRedist.Visible = False
					frmShrinkReoFire.Visible = False
				Else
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
					' With a fire resistance period, an unset ShrinkReoFire defaults to 2 with
					' combo index 1 and the panel is shown; without one, the panel is hidden and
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
		End If
		Exit Sub
optCheckedErr:
		If Microsoft.VisualBasic.ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
		MsgBox(Microsoft.VisualBasic.ErrorToString(Err.Number))
		MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub

End Class
