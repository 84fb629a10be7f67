Imports JalroLia.Common

Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

	Public Sub SpanInformation_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
		Dim ctl As System.Windows.Forms.Control
		Dim strnewdirectory As String
		Dim index As Integer
		Dim strSpanLengthControlName As String
		Dim strSlabDepthControlName As String
		Dim strSupportWidthControlName As String
		Dim strBandBeamDepthControlName As String
		Dim strRHSDeckEndControlName As String
		Dim strLHSDeckOverhangControlName As String
		Dim strRHSDeckOverhangControlName As String
		Dim strlblIsCantileverControlName As String
		Dim strLblSpanNoControlName As String
		Dim strlblSupportNoControlName As String

		On Error GoTo Form_load_error

        ' RECORD HEIGTH AND WIDTH OF FORM TO ENABLE SCALING OF FORM 10NOV01
		formHeight = Me.Height
		formWidth = Me.Width

        'ESTABLISH MINIMUM SIZE FOR FORM
        Me.MinimumSize = New System.Drawing.Size(819, 694)

        'ESTABLISH FORM TOOLBAR
        ConfigureToolbar(True)

        'ESTABLISH THAT PROGRAM HAS NOT JUST BEEN MINIMISED TO PREVENT RUNNING OF CLEARSCREEN CODE
        ReturnFromMinimize = False

		Me.Refresh()

		CHPStarted = True

		' Defaults are filled in before the logo is chosen, so a blank standard loads logoas.bmp.
		If SpanInputCheck.DesignStandard = "" Then
            SpanInputCheck.DesignStandard = "AS"
        End If

		If SpanInputCheck.Standard = "" Then
            SpanInputCheck.Standard = "Amended"
        End If

		If SpanInputCheck.DesignStandard = "AS" Then
			strnewdirectory = IO.Path.Combine(My.Application.Info.DirectoryPath, "logoas.bmp")
		Else
			strnewdirectory = IO.Path.Combine(My.Application.Info.DirectoryPath, "logobs.bmp")
		End If

		' FromFile raises an error if the bitmap is missing; Form_load_error then reports it and
		' saves the project.
		Dim oldLogo As System.Drawing.Image = PictLogo.Image
		PictLogo.Image = System.Drawing.Image.FromFile(strnewdirectory)
		If Not oldLogo Is Nothing Then oldLogo.Dispose()

		statusLabel.Text = "Licensed to " & SpanInputCheck.UserName & " of " & SpanInputCheck.tCompanyName

		'INITIALIZE FORMSTART VARIABLE
		If SpanInputCheck.ExistingProject = 0 And FormStart = 0 Then
			FormStart = 0 'REMOVED IN ERROR 6 SEPTEMBER 2002
		End If

		Picture2.SizeMode = PictureBoxSizeMode.AutoSize

		FntSize = 0

		'INITIALIZE NO OF SPAN VARIABLE
		If SpanInputCheck.NewSpanInfo = 1 Then
            ' New span data restarts the load count at 0, so the increment below makes this the
            ' first load again.
            FormStart = 0
            NoSpanLengthChange = 0
            NoSlabDepthChange = 0
            NoSupportWidthChange = 0
            NoBandBeamDepthChange = 0
            SpanInputCheck.BandBeam = 0
			cmdDrawInput.Visible = False
			FmwkInput.Visible = False
			CompositeInput.Visible = False
		End If

		'INCREMENT THE FORMSTART VARIABLE AS A MEASURE OF HOW MANY TIMES THE FORM_LOAD COMMAND HAS BEEN RUN
        FormStart = FormStart + 1

		'LOAD THE VARIOUS ARRAYS OF CONTROLS USED TO LABEL SPANS/SUPPORTS, SPAN LENGTH, SLAB DEPTH AN SUPPORT WIDTH
		'THE USE OF THE ARRAYS REDUCES THE AMOUNT OF CODING AND CONSTRAINS THE CHANGES A POTENTIAL CRACKER CAN MAKE TO
		'THE SOFTWARE.
        strSpanLengthControlName = "_txtSpanLength_"
        strSlabDepthControlName = "_txtSlabDepth_"
        strSupportWidthControlName = "_txtSupportWidth_"
        strBandBeamDepthControlName = "_txtBandBeamDepth_"
        strRHSDeckEndControlName = "_txtRHSDeckEnd_"
        strLHSDeckOverhangControlName = "_txtLHSDeckOverhang_"
        strRHSDeckOverhangControlName = "_txtRHSDeckOverhang_"
        strlblIsCantileverControlName = "_lblIsCantilever_"
        strLblSpanNoControlName = "_LblSpanNo_"
        strlblSupportNoControlName = "_lblSupportNo_"

        'CYCLE THROUGH ALL OF THE TEXT BOXES AND SET UP THE TEXT BOX ARRAYS
        'THIS IS DONE REGARDLESS OF WHETHER A NEW BUILDING IS BEING ESTABLISHED OR AN EXISTING SYSTEM IS BEING MODIFIED
        For Each ctl In Me.Controls
            If TypeOf ctl Is TextBox Then
                If ctl.name.length > strSupportWidthControlName.length Then
                    If ctl.Name.Substring(0, strSupportWidthControlName.Length) = strSupportWidthControlName Then
                        ' The text after the prefix is converted implicitly to the array index, so
                        ' "_txtSpanLength_3" fills txtSpanLength(3). A suffix that is not a number
                        ' raises a conversion error and jumps to Form_load_error. The length test
                        ' above makes sure a suffix exists before Substring is called.
                        index = ctl.Name.Substring(strSupportWidthControlName.Length, ctl.Name.Length - strSupportWidthControlName.Length)
                        txtSupportWidth(index) = ctl
                    End If
                End If
                If ctl.name.length > strBandBeamDepthControlName.length Then
                    If ctl.Name.Substring(0, strBandBeamDepthControlName.Length) = strBandBeamDepthControlName Then
                        index = ctl.Name.Substring(strBandBeamDepthControlName.Length, ctl.Name.Length - strBandBeamDepthControlName.Length)
                        txtBandBeamDepth(index) = ctl
                    End If
                End If
                If ctl.name.length > strRHSDeckEndControlName.length Then
                    If ctl.Name.Substring(0, strRHSDeckEndControlName.Length) = strRHSDeckEndControlName Then
                        index = ctl.Name.Substring(strRHSDeckEndControlName.Length, ctl.Name.Length - strRHSDeckEndControlName.Length)
                        txtRHSDeckEnd(index) = ctl
                    End If
                End If
                If ctl.name.length > strLHSDeckOverhangControlName.length Then
                    If ctl.Name.Substring(0, strLHSDeckOverhangControlName.Length) = strLHSDeckOverhangControlName Then
                        index = ctl.Name.Substring(strLHSDeckOverhangControlName.Length, ctl.Name.Length - strLHSDeckOverhangControlName.Length)
                        txtLHSDeckOverhang(index) = ctl
                    End If
                End If
                If ctl.name.length > strRHSDeckOverhangControlName.length Then
                    If ctl.Name.Substring(0, strRHSDeckOverhangControlName.Length) = strRHSDeckOverhangControlName Then
                        index = ctl.Name.Substring(strRHSDeckOverhangControlName.Length, ctl.Name.Length - strRHSDeckOverhangControlName.Length)
                        txtRHSDeckOverhang(index) = ctl
                    End If
                End If
                If ctl.name.length > strSpanLengthControlName.length Then
                    If ctl.Name.Substring(0, strSpanLengthControlName.Length) = strSpanLengthControlName Then
                        index = ctl.Name.Substring(strSpanLengthControlName.Length, ctl.Name.Length - strSpanLengthControlName.Length)
                        txtSpanLength(index) = ctl
                    End If
                End If
                If ctl.name.length > strSlabDepthControlName.length Then
                    If ctl.Name.Substring(0, strSlabDepthControlName.Length) = strSlabDepthControlName Then
                        index = ctl.Name.Substring(strSlabDepthControlName.Length, ctl.Name.Length - strSlabDepthControlName.Length)
                        txtSlabDepth(index) = ctl
                    End If
                End If
            End If
            If TypeOf ctl Is Label Then
                If ctl.name.length > strLblSpanNoControlName.length Then ' THIS BLOCK ADDED 21 AUGUST 2002 TO ALLOW FORM SIZING TO BE INITIALIZED AFTER FORM RESIZE EVENT OCCURS
                    If ctl.Name.Substring(0, strLblSpanNoControlName.Length) = strLblSpanNoControlName Then
                        index = ctl.Name.Substring(strLblSpanNoControlName.Length, ctl.Name.Length - strLblSpanNoControlName.Length)
                        LblSpanNo(index) = ctl
                    End If
                End If
                If ctl.name.length > strlblSupportNoControlName.length Then
                    If ctl.Name.Substring(0, strlblSupportNoControlName.Length) = strlblSupportNoControlName Then ' END OF BLOCK ADDED 21 AUGUST 2002
                        index = ctl.Name.Substring(strlblSupportNoControlName.Length, ctl.Name.Length - strlblSupportNoControlName.Length)
                        lblSupportNo(index) = ctl
                    End If
                End If
                If ctl.name.length > strlblIsCantileverControlName.length Then
                    If ctl.Name.Substring(0, strlblIsCantileverControlName.Length) = strlblIsCantileverControlName Then
                        index = ctl.Name.Substring(strlblIsCantileverControlName.Length, ctl.Name.Length - strlblIsCantileverControlName.Length)
                        lblIsCantilever(index) = ctl
                    End If
                End If
            End If
        Next ctl

		SpanInputCheck.DesignStandardChange = 0 'SET FLAG INDICATING THAT DESIGN STANDARD HAS NOT BEEN CHANGED AFTER RUNNING PROGRAM WITH CURRENT PROJECT DATA
		' Re-entry for any print mode, or for MoveProps, keeps NoofBlocks. Only the print modes
		' also keep MPosCap.
		If SpanInputCheck.PrintFmwkAnal = 0 And SpanInputCheck.PrintFmwkDes = 0 And SpanInputCheck.PrintSpanInfo = 0 And SpanInputCheck.MoveProps = 0 Then
            SpanInputCheck.NoofBlocks = 0
        End If
		If SpanInputCheck.PrintFmwkAnal = 0 And SpanInputCheck.PrintFmwkDes = 0 And SpanInputCheck.PrintSpanInfo = 0 Then
            MPosCap = 0
        End If

        'IF MENU IS SELECTED FROM PRINT OPTION IN COMPONENT DESIGN SCREEN THEN THE SPAN INFO CLASS MODULE PRINTS THE SPAN DETAILS FRAME
        'HERE THE FORM IS HIDDEN AND THEN GETS PRINTED. IT IS THEN HIDDEN AGAIN AND THEN CONTINUES 06MAR02
        If SpanInputCheck.PrintSpanInfo Then
			Me.Hide()
		End If

        'ESTABLISH COATING OPTION VALUE
        SpanInputCheck.Coating = 2

        'IF THE MAIN PROGRAM IS BEING ENTERED VIA THE NEW OPTION THEN LAYOUT THE CONTROLS ON THE FORM
        If FormStart = 1 And SpanInputCheck.ExistingProject = 0 Then
            If SpanInputCheck.FrameType = "" Then
                ' FLICKER THE FRAME TYPE COMBOBOX TO SET THE DEFAULT VALUE TO OTHER FRAMES 16APR03
                FrameTypeCombo.SelectedIndex = 0
                FrameTypeCombo.SelectedIndex = 2
            End If

            FrmCoating.Visible = False
			cmdDrawInput.Visible = False
			FmwkInput.Visible = False
			CompositeInput.Visible = False
			' The same two-step selection is used on the other combo boxes to force their change
			' handlers to run for a new project.
			cmbDeckThickness.SelectedIndex = 0
			cmbDeckThickness.SelectedIndex = 2
			cmbRibAttachment.SelectedIndex = 0
			cmbRibAttachment.SelectedIndex = 2
			cmbFRR.SelectedIndex = 1
			cmbFRR.SelectedIndex = 0
		End If

		If FormStart = 1 And SpanInputCheck.ExistingProject = 1 Then
            NoSpanLengthChange = 1
            NoSlabDepthChange = 1
            NoSupportWidthChange = 1
            NoBandBeamDepthChange = 1
            FrmCoating.Visible = False
            cmdDrawInput.Visible = True
            FmwkInput.Visible = True
            ' CompositeInput is offered only once span 1 has a concrete strength above 0.
            If SpanInputCheck.ConcStrength(1) > 0 Then
                CompositeInput.Visible = True
            End If
            If SpanInputCheck.FrameType = "" Then
                ' FLICKER THE FRAME TYPE COMBOBOX TO SET THE DEFAULT VALUE TO OTHER FRAMES 16APR03
                FrameTypeCombo.SelectedIndex = 1
                FrameTypeCombo.SelectedIndex = 2
            End If
            SpanInputCheck.Coating = 2
            If SpanInputCheck.BandBeam = 1 Then
                lblBandBeamDepth.Visible = True
                ' There is one more support than spans, so 3 spans show band beam boxes 1 to 4.
                For n = 1 To SpanInputCheck.NoofSpans + 1
                    txtBandBeamDepth(n).Visible = True
                    txtBandBeamDepth(n).Text = SpanInputCheck.BandBeamDepth(n)
                Next n
            Else
                lblBandBeamDepth.Visible = False
                For n = 1 To SpanInputCheck.NoofSpans + 1
                    txtBandBeamDepth(n).Visible = False
                Next n
            End If
        End If

        'SET UP THE DEFAULT FRAME TYPE WHEN SENDING PROGRAM TO MENU
        If SpanInputCheck.FrameType = "Steel" Then
            FrameTypeCombo.SelectedIndex = 0
        End If
        If SpanInputCheck.FrameType = "Concrete" Then
            FrameTypeCombo.SelectedIndex = 1
        End If
        If SpanInputCheck.FrameType = "Other" Then
            FrameTypeCombo.SelectedIndex = 2
        End If

        If SpanInputCheck.FrameType = "" Then
            ' FLICKER THE FRAME TYPE COMBOBOX TO SET THE DEFAULT VALUE TO OTHER FRAMES 16APR03
            FrameTypeCombo.SelectedIndex = 1
            FrameTypeCombo.SelectedIndex = 2
        End If

        'FOR THE CASE OF RE-ENTERING FORM - HIDE THE COATING INFORMATION FRAME 10AUG01
        If FormStart > 1 Then
            FrmCoating.Visible = False
            If SpanInputCheck.FrameType = "" Then
                ' FLICKER THE FRAME TYPE COMBOBOX TO SET THE DEFAULT VALUE TO OTHER FRAMES 16APR03
                FrameTypeCombo.SelectedIndex = 1
                FrameTypeCombo.SelectedIndex = 2
            End If
            SpanInputCheck.Coating = 2
        End If

        If SpanInputCheck.DesignStandard = "BS" Then
        Else
        End If
        If SpanInputCheck.FrameType = "" Then
            ' FLICKER THE FRAME TYPE COMBOBOX TO SET THE DEFAULT VALUE TO OTHER FRAMES 16APR03
            FrameTypeCombo.SelectedIndex = 1
            FrameTypeCombo.SelectedIndex = 2
        End If

        ' When printing, the form is hidden and focus is not moved.
        If SpanInputCheck.PrintSpanInfo = 0 Then
            txtProjectName.Focus()
        End If

        Me.Show()
        Me.Refresh()

        ' This is reached only when Load finishes without error; after an error the shared
        ' reference keeps its earlier value.
        SpanInformationForm = Me

        Exit Sub

        'ADDITIONAL ACTIONS TAKEN IN THE EVENT OF AN ERROR. 30JUN03
Form_load_error:
        ' The error is recognised by its message text. A cancel leaves silently without saving;
        ' any other error is shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    Private Sub SpanInformation_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Dim HgtScale As Double
        Dim WdScale As Double

        System.Windows.Forms.Application.DoEvents()

        'CHECK THAT THE PROGRAM IS NOT IN THE INITIALISE STAGE
        If InitializeSpanInformation = False Then
            Exit Sub
        End If

        ' Scales are relative to the size at the previous resize, not to the design size. For
        ' example, a width going from 819 to 1024 gives WdScale = 1.25. Storing the new size below
        ' keeps each resize incremental.
        HgtScale = Me.Height / formHeight
        WdScale = Me.Width / formWidth

        'SCALE THE FONT CONTROLS ON THE FORM TO BE APPROPRIATE IN THE FORM
        ScaleControls(Me, WdScale, HgtScale)

        'DRAW THE INPUT ON THE FORM
        formHeight = Me.Height
        formWidth = Me.Width

        ' A redraw happens only when a drawing already exists, so resizing an empty form draws
        ' nothing.
        If Not Picture1.Image Is Nothing Then
            toolDrawInput_Click_1(New Object(), New EventArgs())
        End If

    End Sub

    Private Sub Form_Terminate()

        On Error GoTo Form_Terminate_Error
        If SpanInputCheck.NoofSpans > 0 And SpanInputCheck.ExitProgram = 0 And SpanInputCheck.PrintSpanInfo = 0 Then 'PRINT COMMAND ADDED 19AUG01 TO PREVENT RECORDING OF PRINT MENU CHOICE FOR NEXT LOAD
        End If
        Exit Sub

Form_Terminate_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    Private Sub SpanInformation_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' ***************************************************************
        '  FORM_UNLOAD BLOCK CALLED WHEN FORM IS EXITED WHILE
        '  EXECUTING PROGRAM AND IN THIS CASE IS EXECUTED AS A RESPONSE
        '  TO EXIT ORDER FROM MAIN MENU
        ' ***************************************************************

        On Error GoTo Form_Unload_Error

        ' BLANK OUT ALL THE SPAN AND SUPPORT TEXTBOXES AND ASSOCIATED VARIABLES THAT ARE NOT REQUIRED IN THE NEW BUILDING 27JUN01
        For n = SpanInputCheck.NoofSpans + 1 To 10
            txtSpanLength(n).Text = ""
            SpanInputCheck.SpanLength(n) = 0
            txtSlabDepth(n).Text = ""
            SpanInputCheck.SlabDepth(n) = 0
            If n > SpanInputCheck.NoofSpans + 1 Then
                txtSupportWidth(n).Text = ""
            End If

            If n > SpanInputCheck.NoofSpans + 1 Then
                SpanInputCheck.SupportWidth(n) = 0
            End If
            lblIsCantilever(n).Text = ""
            txtRHSDeckEnd(n).Text = ""
            SpanInputCheck.RHSDeckEnd(n) = 0
            txtLHSDeckOverhang(n).Text = ""
            SpanInputCheck.LHSDeckOverhang(n) = 0
            txtRHSDeckOverhang(n).Text = ""
            SpanInputCheck.RHSDeckOverhang(n) = 0
        Next n

        'CHECK IF HP + END SUPPORT DECK PANELS OCCUR. 03JAN05
        SpanInputCheck.HPPlusExtra = 0
        If SpanInputCheck.FrameType = "Steel" Then
            ' Eleven entries cover the supports of up to ten spans. Clearing them all first stops
            ' flags from an earlier, longer layout from surviving.
            For n = 1 To 11
                SpanInputCheck.IntEndSup(n) = 0
            Next n
            If SpanInputCheck.NoofSpans > 1 Then
                For n = 2 To SpanInputCheck.NoofSpans
                    ' Only supports where span n-1 has RHSDeckEnd = 1 are assessed; all others
                    ' keep the 0 set above. The clearing loop above never touches spans 1 to
                    ' NoofSpans, so these are still the entered values.
                    If SpanInputCheck.RHSDeckEnd(n - 1) = 1 Then
                        'REQUIRES THAT BEAMS BE 200UB OR 250 UC AND MINIMUM OTHER DIMENSIONS CONFORM TO MINIMUM
                        If -(SpanInputCheck.LHSDeckOverhang(n) + SpanInputCheck.RHSDeckOverhang(n - 1)) <= 20 And SpanInputCheck.SupportWidth(n - 1) > 0 And SpanInputCheck.SupportWidth(n + 1) > 0 Then
                            SpanInputCheck.IntEndSup(n) = 1
                        Else
                            SpanInputCheck.IntEndSup(n) = 0
                        End If
                    End If
                Next n
                ' HPPlusExtra ends as 1 if any interior support qualified. For frame types other
                ' than Steel it stays 0 and IntEndSup is left as it was.
                For n = 2 To SpanInputCheck.NoofSpans
                    If SpanInputCheck.IntEndSup(n) = 1 Then
                        SpanInputCheck.HPPlusExtra = 1
                    End If
                Next n
            End If
        End If

        ' Clearing the default instance makes the next use of My.Forms.HelpForm create a new form
        ' instead of reaching a closed one.
        If Not My.Forms.HelpForm Is Nothing Then
            My.Forms.HelpForm.Close()
            My.Forms.HelpForm = Nothing
        End If
        ' Closing this form also disposes MainForm.
        My.Forms.MainForm.Dispose()

        Exit Sub

Form_Unload_Error:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

    Private Sub optCoating_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optCoating_2.CheckedChanged, _optCoating_1.CheckedChanged
        ' Switching options raises CheckedChanged on both radio buttons, one of them unchecking.
        ' Acting only on the checked one runs the body once per switch.
        If eventSender.Checked Then

            On Error GoTo optCoating_CheckedChanged_Error

            If _optCoating_1.Checked = True Then
                SpanInputCheck.Coating = 1
            End If
            If _optCoating_2.Checked = True Then
                SpanInputCheck.Coating = 2
            End If

            ' Hr and Mew are set only under AS; under any other standard they keep their earlier
            ' values.
            If SpanInputCheck.DesignStandard = "AS" Then
                If SpanInputCheck.Coating = 1 Then
                    SpanInputCheck.Hr = 140
                    SpanInputCheck.Mew = 0.36
                Else
                    If SpanInputCheck.Coating = 2 Then
                        SpanInputCheck.Hr = 210
                        SpanInputCheck.Mew = 0.5
                    End If
                End If
            End If

            Exit Sub

optCoating_CheckedChanged_Error:
            If ErrorToString(Err.Number) = "Cancel was selected." Then
                Exit Sub
            Else
                MsgBox(ErrorToString(Err.Number))
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
            End If

        Else
        End If
    End Sub

    Private Sub optStandard_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then

            On Error GoTo optStandard_CheckedChanged_Error

            'THIS EVENT IS COMMON TO OPTIONS 1 AND 2
            SpanInputCheck.DesignStandard = "AS"

            ' RESET FBS DUE TO CHANGE IN FIRE RESISTANCE RATING OF BUILDING 29DEC01
            If cmbFRR.SelectedIndex = 0 Then
                ' FRR = 0min
                SpanInputCheck.FireSlabDepth = 0
            End If
            If cmbFRR.SelectedIndex = 1 Then
                '30 MIN
                SpanInputCheck.FireSlabDepth = 100
            End If
            If cmbFRR.SelectedIndex = 2 Then
                '60 MIN
                SpanInputCheck.FireSlabDepth = 100
            End If
            If cmbFRR.SelectedIndex = 3 Then
                '90 MIN
                SpanInputCheck.FireSlabDepth = 120
            End If
            If cmbFRR.SelectedIndex = 4 Then
                '120 MIN
                SpanInputCheck.FireSlabDepth = 140
            End If
            If cmbFRR.SelectedIndex = 5 Then
                '180 MIN
                SpanInputCheck.FireSlabDepth = 170
            End If

            ' HIGHLIGHT SLAB UNDERSIDE TO UNDERSIDE OF RIB HEIGHT FOR EACH COATING OPTION 07SEP01
            If _optCoating_1.Checked = True Then
                SpanInputCheck.Coating = 1
            End If
            If _optCoating_2.Checked = True Then
                SpanInputCheck.Coating = 2
            End If
            If SpanInputCheck.Coating = 1 Then
                SpanInputCheck.Hr = 140
                SpanInputCheck.Mew = 0.36
            Else
                If SpanInputCheck.Coating = 2 Then
                    SpanInputCheck.Hr = 210
                    SpanInputCheck.Mew = 0.5
                End If
            End If

            SpanInputCheck.MPosAcc = 3
            SpanInputCheck.MNegAcc = 2.64
            SpanInputCheck.RIntAcc = 19.55
            SpanInputCheck.REndAcc = 6.85
            ' FormStart above 1 means the form has been loaded before, so a standard chosen now
            ' counts as a change to an existing run.
            If FormStart > 1 Then
                SpanInputCheck.DesignStandardChange = 1
            Else
                SpanInputCheck.DesignStandardChange = 0
            End If

            Dim strnewdirectory As String
            ' DesignStandard was set to "AS" above, so this branch always loads logoas.bmp.
            If SpanInputCheck.DesignStandard = "AS" Then
                strnewdirectory = My.Application.Info.DirectoryPath & "\logoas.bmp"
            Else
                strnewdirectory = My.Application.Info.DirectoryPath & "\logobs.bmp"
            End If

            Dim oldLogo As System.Drawing.Image = PictLogo.Image
            PictLogo.Image = System.Drawing.Image.FromFile(strnewdirectory)
            If Not oldLogo Is Nothing Then oldLogo.Dispose()

            Exit Sub

optStandard_CheckedChanged_Error:
            If ErrorToString(Err.Number) = "Cancel was selected." Then
                Exit Sub
            Else
                MsgBox(ErrorToString(Err.Number))
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
            End If

        Else
        End If
    End Sub


    Private Sub optStandard_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Enter is turned into Tab so it moves focus, then swallowed by setting the key to Chr(0)
        ' and Handled. All other keys pass through unchanged.
        If KeyAscii = 13 Then 'ENTER KEYS
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub OptStdVer_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then

            On Error GoTo OptStdVer_CheckedChanged_Error

            If SpanInputCheck.DesignStandard = "AS" Then
                SpanInputCheck.Standard = "Amended"
            Else
                ' msg starts as "Yes", and any failing condition turns it to "No": a single span,
                ' ProvProp = 1, or any span over 3000. Spans of 2800 and 3000 pass, while 3001
                ' fails.
                SpanInputCheck.msg = "Yes"

                If SpanInputCheck.NoofSpans = 1 Then
                    SpanInputCheck.msg = "No"
                End If

                If SpanInputCheck.ProvProp = 1 Then
                    SpanInputCheck.msg = "No"
                End If

                For n = 1 To SpanInputCheck.NoofSpans
                    If SpanInputCheck.SpanLength(n) > 3000 Then
                        SpanInputCheck.msg = "No"
                    End If
                Next n

                If SpanInputCheck.msg = "No" Then
                    ' msg is overwritten with the message box result, and Standard is not changed
                    ' on this path.
                    SpanInputCheck.msg = MsgBox("This option cannot be chosen. It is only valid if there are multiple spans which do not exceed 3000mm, propping is not allowed and the pans of the deck are fixed to the supports with shear studs or similar. The 'Other' option will be chosen.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                Else

                    SpanInputCheck.msg = MsgBox("The design will be based on test results. These are only valid if there are multiple spans which do not exceed 3000mm, propping is not allowed and the pans of the deck are fixed to the supports with shear studs or similar. If these conditions are not true, choose the 'Other' option.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")

                    SpanInputCheck.Standard = "Beams"
                    If SpanInputCheck.BMT = 1 Then
                        SpanInputCheck.MPosAcc = 1.35
                        SpanInputCheck.MNegAcc = 1.31
                    Else
                        SpanInputCheck.MPosAcc = 0.6
                        SpanInputCheck.MNegAcc = 1.2
                    End If
                End If
            End If

            If SpanInputCheck.DesignStandard = "BS" Then
            Else
            End If

            'THIS EVENT IS COMMON TO OPTIONS 1 AND 2
            If SpanInputCheck.DesignStandard = "BS" Then
                If SpanInputCheck.BMT = 1 And SpanInputCheck.Standard = "Beams" Then
                    SpanInputCheck.MPosAcc = 1.35
                    SpanInputCheck.MNegAcc = 1.31
                Else
                    SpanInputCheck.MPosAcc = 0.6
                    SpanInputCheck.MNegAcc = 1.2
                End If
            End If

            Exit Sub

OptStdVer_CheckedChanged_Error:
            If ErrorToString(Err.Number) = "Cancel was selected." Then
                Exit Sub
            Else
                MsgBox(ErrorToString(Err.Number))
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
            End If

        Else
        End If
    End Sub
End Class
