' Shows the formwork design results for one block of spans out of NoofBlocks and keeps the window
' layout consistent while it is open. On load it binds designer-placed text boxes and labels,
' named as a prefix plus a span number, into per-span arrays so other code can reach each span's
' result cells by index. It then sets the logo, headings and Previous/Next Block buttons, restores
' the saved size or maximised state, and calls ProcessPrevAndNext. Resize rescales every control
' against the last recorded form size, and FormClosing records the size state that the next Load
' restores. Most handlers catch errors by showing the message and saving the project.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO.IsolatedStorage
Imports System.Drawing.Printing

Partial Public Class FormworkDesign
    Inherits System.Windows.Forms.Form

    Public WithEvents lblMaxReac2 As System.Windows.Forms.Label

	Private Sub cmdCapture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCapture.Click
		On Error GoTo ErrHandler
		' The client-area capture returned by CaptureClient for this form becomes Picture1's
		' image, replacing whatever it showed before.
		Picture1.Image = CaptureClient(Me)

		Exit Sub
ErrHandler: 
		' The cancel case is detected by comparing the error's message text, so a cancelled dialog
		' exits quietly only while ErrorToString returns exactly this wording for that error
		' number.
		If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

		MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		' The project is saved only after both messages are dismissed, so the user's data is
		' written out even though the operation failed.
		SaveProject()
	End Sub

	Private Sub cmdNextSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

	End Sub

	Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click
		On Error GoTo ErrPrintHandler
		Exit Sub

ErrPrintHandler: 
		' Same cancel test as the other handlers: only an exact match on the message text skips
		' the messages and the save.
		If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

		MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
		SaveProject()
	End Sub


	Private Sub FormworkDesign_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
		If XCount = 1 Then

		End If

		If XCount > 1 And XCount < NoofBlocks Then

		End If

		If XCount = NoofBlocks Then

		End If

		If XCount = 1 And XCount = NoofBlocks Then

		End If
	End Sub

    Private Sub FormworkDesign_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Remember maximised state and size

        FmwkDesFormHeight = Me.Height
        ' These values are read back by Load; when the form is maximised they hold the maximised
        ' dimensions, but Load applies them only when FmwkDesMaximised is False.
        FmwkDesFormWidth = Me.Width
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            FmwkDesMaximised = True
        Else
            FmwkDesMaximised = False
        End If


        ' Clearing this flag makes Resize return at once, so size changes during teardown do not
        ' rescale controls or overwrite formHeight and formWidth.
        InitializeFormworkDesign = False
        ' The shared reference to this form is cleared, and any open help window is closed and
        ' released along with it.
        FormworkDesignForm = Nothing
        If Not HelpForm Is Nothing Then
            HelpForm.Close()
            HelpForm = Nothing
        End If


    End Sub
	''' <summary>
	''' Must fill the per-span control arrays before anything indexes them; ProcessPrevAndNext and
	''' the width loop below both run after the binding loop.
	''' </summary>
	Sub FormworkDesign_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim c As String
        Dim SpanNumber As Integer
        Dim Def As String
        Dim MomW As String
        Dim MomS As String
        Dim FallW As String
        Dim FallS As String
        Dim RList As String
        Dim FlexSha As String
        Dim FSHA As String
        Dim PMUCS As String
        Dim FYUCS As String
        Dim NMVCS As String
        Dim NMACS As String
        Dim MRUCS As String
        Dim MRCCS As String
        Dim RU As String
        Dim RCC As String
        Dim FS As String
        Dim FSCC As String
        Dim MomS1 As String
        Dim RS As String
        Dim MSCCS As String
        Dim Shear2a As String
        Dim Shear2b As String
        Dim MomShear1 As String
        Dim MomShear2a As String
        Dim MomShear2b As String
        Dim MomShearCap1 As String
        Dim SpanN As String
        Dim BlSpanN As String
        Dim BlSuppN As String
        Dim BlSpan As String
        Dim BlSlDep As String
        Dim SpanOK As String
        Dim PosMom2a As String
        Dim PosMom2b As String

        Dim k As Short

        ' The oversized cover panel hides the form while controls are bound and resized; it is
        ' hidden again just before the normal exit.
        panelCover.Width = 3000
        panelCover.Height = 4000
        panelCover.Visible = True

        On Error GoTo ErrHandler

        ' The flag on the analysis output form is reset only when that form exists, so opening the
        ' design form first does not fail here.
        If FormworkAnalOutputForm IsNot Nothing Then FormworkAnalOutputForm.toolItemClosed = False

        ' A zero formHeight means no size has been recorded yet; it is seeded with 800 by 843, the
        ' same as the minimum size, so the first Resize has a nonzero baseline to divide by.
        If formHeight = 0 Then
            formHeight = 800
            formWidth = 843
        End If
        Me.MinimumSize = New Size(843, 800)

        ' With more than one block the label shows the position, e.g. XCount 2 and NoofBlocks 3
        ' gives "Current Block: 2 of (3)"; with one block or fewer it is hidden.
        If NoofBlocks <= 1 Then
            lblCurrentBlock.Visible = False
        Else
            lblCurrentBlock.Visible = True
            lblCurrentBlock.Text = "Current Block: " & XCount & " of (" & NoofBlocks & ")"
        End If

        ' Only the exact value "AS" selects logoas.bmp; any other DesignStandard, including an
        ' empty one, falls to logobs.bmp. The file is loaded later, so a missing file sends Load
        ' to ErrHandler.
        If DesignStandard = "AS" Then
            c = IO.Path.Combine(My.Application.Info.DirectoryPath, "logoas.bmp")
        Else
            c = IO.Path.Combine(My.Application.Info.DirectoryPath, "logobs.bmp")
        End If
        ' The deck-ends label is shown only when BandBeam is exactly 1.
        If BandBeam = 1 Then
            lblDeckEnds.Visible = True
        Else
            lblDeckEnds.Visible = False
        End If

        ' The local names do not describe their prefixes (MomW holds "_txtPosMom1_", RList holds
        ' "_txtNegMom2a_"), so when changing the binding go by the string each variable holds and
        ' the array it fills below.
        Def = "_txtDef_"
        FlexSha = "_txtAllowDef_"
        MomW = "_txtPosMom1_"
        MomS = "_txtPosMomCap1_"
        FallW = "_txtPosMomCap2_"
        FallS = "_txtNegMom1_"
        RList = "_txtNegMom2a_"
        FSHA = "_txtNegMom2b_"
        PMUCS = "_txtNegMomCap1_"
        FYUCS = "_txtNegMomCap2_"
        NMVCS = "_txtReact1_"
        NMACS = "_txtReact2a_"
        MRUCS = "_txtReact2b_"
        MRCCS = "_txtReactCap1_"
        RU = "_txtReactCap2_"
        RCC = "_txtMomReac1_"
        FS = "_txtMomReac2a_"
        FSCC = "_txtMomReac2b_"
        MomS1 = "_txtMomReacCap1_"
        RS = "_txtMomReacCap2_"
        MSCCS = "_txtShear1_"
        Shear2a = "_txtShear2a_"
        Shear2b = "_txtShear2b_"
        MomShear1 = "_txtMomShear1_"
        MomShear2a = "_txtMomShear2a_"
        MomShear2b = "_txtMomShear2b_"
        MomShearCap1 = "_txtMomShearCap1_"
        SpanN = "_lblSpanNo_"
        BlSpanN = "_lblBlockSpanNo_"
        BlSuppN = "_lblBlockSupportNo_"
        BlSpan = "_lblBlockSpan_"
        BlSlDep = "_lblBlockSlabDepth_"
        ' This prefix has no leading underscore, and with the default binary comparison the match
        ' is case sensitive, so control names must start with "lblSpanDesignOk_" exactly.
        SpanOK = "lblSpanDesignOk_"
        PosMom2a = "_txtPosMom2a_" 'this is only used for a background color kludge - not used as a data source
        PosMom2b = "_txtPosMom2b_" 'this is only used for a background color kludge - not used as a data source

        ' Only the form's direct children are visited; controls placed inside a panel or group box
        ' are not in Me.Controls and would never be bound to an array.
        For Each ctlControl As System.Windows.Forms.Control In Me.Controls
            If TypeOf ctlControl Is System.Windows.Forms.TextBox Then
                ' Requiring the name to be strictly longer than the prefix keeps Substring from
                ' throwing on short names and leaves at least one character for the span number.
                If ctlControl.Name.Length > Def.Length Then
                    If ctlControl.Name.Substring(0, Def.Length) = Def Then
                        ' The text after the prefix is converted to the array index: "_txtDef_4"
                        ' gives SpanNumber 4 and txtDef(4). A non-numeric suffix or an index
                        ' outside the array's bounds raises an error that jumps to ErrHandler and
                        ' stops the rest of Load.
                        SpanNumber = CInt(ctlControl.Name.Substring(Def.Length, ctlControl.Name.Length - Def.Length))
                        txtDef(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > FlexSha.Length Then
                    If ctlControl.Name.Substring(0, FlexSha.Length) = FlexSha Then
                        SpanNumber = CInt(ctlControl.Name.Substring(FlexSha.Length, ctlControl.Name.Length - FlexSha.Length))
                        txtAllowDef(SpanNumber) = ctlControl
                    End If
                End If

                ' Each text box is tested against every prefix in turn; one name sets one array
                ' slot, and a later control with the same suffix would replace an earlier one.
                If ctlControl.Name.Length > MomW.Length Then
                    If ctlControl.Name.Substring(0, MomW.Length) = MomW Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MomW.Length, ctlControl.Name.Length - MomW.Length))
                        txtPosMom1(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > MomS.Length Then
                    If ctlControl.Name.Substring(0, MomS.Length) = MomS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MomS.Length, ctlControl.Name.Length - MomS.Length))
                        txtPosMomCap1(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > FallW.Length Then
                    If ctlControl.Name.Substring(0, FallW.Length) = FallW Then
                        SpanNumber = CInt(ctlControl.Name.Substring(FallW.Length, ctlControl.Name.Length - FallW.Length))
                        txtPosMomCap2(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > PosMom2a.Length Then
                    If ctlControl.Name.Substring(0, PosMom2a.Length) = PosMom2a Then
                        SpanNumber = CInt(ctlControl.Name.Substring(PosMom2a.Length, ctlControl.Name.Length - PosMom2a.Length))
                        txtPosMom2a(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > PosMom2b.Length Then
                    If ctlControl.Name.Substring(0, PosMom2b.Length) = PosMom2b Then
                        SpanNumber = CInt(ctlControl.Name.Substring(PosMom2b.Length, ctlControl.Name.Length - PosMom2b.Length))
                        txtPosMom2b(SpanNumber) = ctlControl
                    End If
                End If


                If ctlControl.Name.Length > FallS.Length Then
                    If ctlControl.Name.Substring(0, FallS.Length) = FallS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(FallS.Length, ctlControl.Name.Length - FallS.Length))
                        txtNegMom1(SpanNumber) = ctlControl
                    End If
                End If

                ' Binding continues the same way for the negative-moment, reaction,
                ' moment-reaction and shear boxes, each prefix filling its own array at the parsed
                ' span index.
                If ctlControl.Name.Length > RList.Length Then
                    If ctlControl.Name.Substring(0, RList.Length) = RList Then
                        SpanNumber = CInt(ctlControl.Name.Substring(RList.Length, ctlControl.Name.Length - RList.Length))
                        txtNegMom2a(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > FSHA.Length Then
                    If ctlControl.Name.Substring(0, FSHA.Length) = FSHA Then
                        SpanNumber = CInt(ctlControl.Name.Substring(FSHA.Length, ctlControl.Name.Length - FSHA.Length))
                        txtNegMom2b(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > PMUCS.Length Then
                    If ctlControl.Name.Substring(0, PMUCS.Length) = PMUCS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(PMUCS.Length, ctlControl.Name.Length - PMUCS.Length))
                        txtNegMomCap1(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > FYUCS.Length Then
                    If ctlControl.Name.Substring(0, FYUCS.Length) = FYUCS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(FYUCS.Length, ctlControl.Name.Length - FYUCS.Length))
                        txtNegMomCap2(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > NMVCS.Length Then
                    If ctlControl.Name.Substring(0, NMVCS.Length) = NMVCS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(NMVCS.Length, ctlControl.Name.Length - NMVCS.Length))
                        txtReact1(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > NMACS.Length Then
                    If ctlControl.Name.Substring(0, NMACS.Length) = NMACS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(NMACS.Length, ctlControl.Name.Length - NMACS.Length))
                        txtReact2a(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > MRUCS.Length Then
                    If ctlControl.Name.Substring(0, MRUCS.Length) = MRUCS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MRUCS.Length, ctlControl.Name.Length - MRUCS.Length))
                        txtReact2b(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > MRCCS.Length Then
                    If ctlControl.Name.Substring(0, MRCCS.Length) = MRCCS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MRCCS.Length, ctlControl.Name.Length - MRCCS.Length))
                        txtReactCap1(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > RU.Length Then
                    If ctlControl.Name.Substring(0, RU.Length) = RU Then
                        SpanNumber = CInt(ctlControl.Name.Substring(RU.Length, ctlControl.Name.Length - RU.Length))
                        txtReactCap2(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > RCC.Length Then
                    If ctlControl.Name.Substring(0, RCC.Length) = RCC Then
                        SpanNumber = CInt(ctlControl.Name.Substring(RCC.Length, ctlControl.Name.Length - RCC.Length))
                        txtMomReac1(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > FS.Length Then
                    If ctlControl.Name.Substring(0, FS.Length) = FS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(FS.Length, ctlControl.Name.Length - FS.Length))
                        txtMomReac2a(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > FSCC.Length Then
                    If ctlControl.Name.Substring(0, FSCC.Length) = FSCC Then
                        SpanNumber = CInt(ctlControl.Name.Substring(FSCC.Length, ctlControl.Name.Length - FSCC.Length))
                        txtMomReac2b(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > MomS1.Length Then
                    If ctlControl.Name.Substring(0, MomS1.Length) = MomS1 Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MomS1.Length, ctlControl.Name.Length - MomS1.Length))
                        txtMomReacCap1(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > RS.Length Then
                    If ctlControl.Name.Substring(0, RS.Length) = RS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(RS.Length, ctlControl.Name.Length - RS.Length))
                        txtMomReacCap2(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > MSCCS.Length Then
                    If ctlControl.Name.Substring(0, MSCCS.Length) = MSCCS Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MSCCS.Length, ctlControl.Name.Length - MSCCS.Length))
                        txtShear1(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > Shear2a.Length Then
                    If ctlControl.Name.Substring(0, Shear2a.Length) = Shear2a Then
                        SpanNumber = CInt(ctlControl.Name.Substring(Shear2a.Length, ctlControl.Name.Length - Shear2a.Length))
                        txtShear2a(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > Shear2b.Length Then
                    If ctlControl.Name.Substring(0, Shear2b.Length) = Shear2b Then
                        SpanNumber = CInt(ctlControl.Name.Substring(Shear2b.Length, ctlControl.Name.Length - Shear2b.Length))
                        txtShear2b(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > MomShear1.Length Then
                    If ctlControl.Name.Substring(0, MomShear1.Length) = MomShear1 Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MomShear1.Length, ctlControl.Name.Length - MomShear1.Length))
                        txtMomShear1(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > MomShear2a.Length Then
                    If ctlControl.Name.Substring(0, MomShear2a.Length) = MomShear2a Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MomShear2a.Length, ctlControl.Name.Length - MomShear2a.Length))
                        txtMomShear2a(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > MomShear2b.Length Then
                    If ctlControl.Name.Substring(0, MomShear2b.Length) = MomShear2b Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MomShear2b.Length, ctlControl.Name.Length - MomShear2b.Length))
                        txtMomShear2b(SpanNumber) = ctlControl
                    End If
                End If

                ' The MomShearCap prefix is tested after the MomShear prefixes; "_txtMomShear1_"
                ' cannot match "_txtMomShearCap1_" because the characters after "MomShear" differ.
                If ctlControl.Name.Length > MomShearCap1.Length Then
                    If ctlControl.Name.Substring(0, MomShearCap1.Length) = MomShearCap1 Then
                        SpanNumber = CInt(ctlControl.Name.Substring(MomShearCap1.Length, ctlControl.Name.Length - MomShearCap1.Length))
                        txtMomShearCap1(SpanNumber) = ctlControl
                    End If
                End If

            End If
            ' A control is either a TextBox or a Label, so only one of the two branches can bind
            ' it; labels use the same prefix-plus-number scheme.
            If TypeOf ctlControl Is System.Windows.Forms.Label Then
                If ctlControl.Name.Length > SpanN.Length Then
                    If ctlControl.Name.Substring(0, SpanN.Length) = SpanN Then
                        SpanNumber = CInt(ctlControl.Name.Substring(SpanN.Length, ctlControl.Name.Length - SpanN.Length))
                        lblSpanNo(SpanNumber) = ctlControl
                    End If
                End If


                If ctlControl.Name.Length > BlSpanN.Length Then
                    If ctlControl.Name.Substring(0, BlSpanN.Length) = BlSpanN Then
                        SpanNumber = CInt(ctlControl.Name.Substring(BlSpanN.Length, ctlControl.Name.Length - BlSpanN.Length))
                        lblBlockSpanNo(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > BlSuppN.Length Then
                    If ctlControl.Name.Substring(0, BlSuppN.Length) = BlSuppN Then
                        SpanNumber = CInt(ctlControl.Name.Substring(BlSuppN.Length, ctlControl.Name.Length - BlSuppN.Length))
                        lblBlockSupportNo(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > BlSpan.Length Then
                    If ctlControl.Name.Substring(0, BlSpan.Length) = BlSpan Then
                        SpanNumber = CInt(ctlControl.Name.Substring(BlSpan.Length, ctlControl.Name.Length - BlSpan.Length))
                        lblBlockSpan(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > BlSlDep.Length Then
                    If ctlControl.Name.Substring(0, BlSlDep.Length) = BlSlDep Then
                        SpanNumber = CInt(ctlControl.Name.Substring(BlSlDep.Length, ctlControl.Name.Length - BlSlDep.Length))
                        lblBlockSlabDepth(SpanNumber) = ctlControl
                    End If
                End If

                If ctlControl.Name.Length > SpanOK.Length Then
                    If ctlControl.Name.Substring(0, SpanOK.Length) = SpanOK Then
                        SpanNumber = CInt(ctlControl.Name.Substring(SpanOK.Length, ctlControl.Name.Length - SpanOK.Length))
                        lblSpanDesignOK(SpanNumber) = ctlControl
                    End If
                End If

            End If

        Next ctlControl


        ' Sets the first visibility of the navigation buttons; when NoofBlocks is 0 neither branch
        ' runs and both keep their designer setting. The block below then refines this by the
        ' current position.
        If NoofBlocks > 1 Then 'Set "Next Block" and "Previous Block buttons"
            PrevBlock.Visible = True
            NextBlock.Visible = True
        ElseIf NoofBlocks = 1 Then
            PrevBlock.Visible = False
            NextBlock.Visible = False
        End If

        StageIViewed = True
        StageIIViewed = True
        If Not StageIIViewed Then

        End If

        ' c held the logo path until here and is reused for the licence text once the image is
        ' loaded.
        PictLogo.Image = System.Drawing.Image.FromFile(c)
        c = "Licensed to " & UserName & " of " & tCompanyName
        StatusLabelDes1.Text = c

        ' Counts how many times this form has loaded during the session.
        FormStartFmwkDes = FormStartFmwkDes + 1

        ' The title uses the same position format as the block label, e.g. "Formwork Design
        ' Results for Block of Spans 1 of (3)".
        Me.Text = "Formwork Design Results for Block of Spans " & XCount & " of (" & NoofBlocks & ")"
        lblProjectName.Text = ProjectName   'Showing the project name

        FntSize = 0

        ' The stage heading follows the same test as the logo: only "AS" gives the Stage I, IIa
        ' and IIb wording.
        If DesignStandard = "AS" Then
            lblStageI.Text = "Design for Stage I, IIa and IIb loads"
        Else
            lblStageI.Text = "Design for Construction Stage - Concrete and Live Loads"

        End If

        ' Each of lblSpanNo(1) to lblSpanNo(10) must have been bound by the loop above; a missing
        ' label leaves its slot empty, and setting its width raises an error that ends Load
        ' through ErrHandler.
        For k = 1 To 10
            lblSpanNo(k).Width = 57
        Next k

        If NoofBlocks > 1 Then
            ' With several blocks, Previous is hidden on the first block and Next on the last,
            ' e.g. XCount 1 of 3 shows only Next, XCount 3 of 3 shows only Previous.
            If XCount = 1 Then
                PrevBlock.Visible = False
            Else
                PrevBlock.Visible = True
            End If

            If XCount = NoofBlocks Then
                NextBlock.Visible = False
            Else
                NextBlock.Visible = True

            End If

        End If

        ' Called only after the control arrays, headings and navigation buttons are in place.
        ProcessPrevAndNext()

        ' A maximised state wins over stored sizes; otherwise a stored height or width of 0 means
        ' none was saved and the designer size is kept.
        If FmwkDesMaximised Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        
        Else

            If FmwkDesFormHeight > 0 Then Me.Height = FmwkDesFormHeight

            If FmwkDesFormWidth > 0 Then Me.Width = FmwkDesFormWidth

        End If
        ' Pending messages, including any Resize caused by restoring the size, are processed and
        ' the form repainted before the cover panel is removed.
        Application.DoEvents()
        Me.Refresh()
        panelCover.Visible = False
        Exit Sub
ErrHandler:
        ' Unlike the normal exit, this path does not hide the cover panel.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    Private Sub FormworkDesign_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

        ' Find how much the form has been resized
        Dim YSCALE As Double
        Dim XSCALE As Double

        ' Resize does nothing until InitializeFormworkDesign is True, so size changes made while
        ' loading or closing do not rescale controls or move the baseline.
        If Not InitializeFormworkDesign Then Exit Sub

        ' A minimised window reports a tiny size; scaling to it and storing it as the baseline
        ' would shrink every control, so it is skipped.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub

        ' While printing, the cover panel and repaint steps are skipped and only the scaling runs.
        If Not IsPrinting Then
            panelCover.Visible = True
            Me.Refresh()
            Application.DoEvents()
        End If
        ' The factors are relative to the last recorded size: growing from 800 to 1000 high gives
        ' YSCALE 1.25. The baseline is then reset to 1000, so later resizes compound on the
        ' current layout instead of the original design size.
        YSCALE = Me.Height / formHeight
        XSCALE = Me.Width / formWidth

        ' ScaleControls is given the form and both factors, so width and height are scaled
        ' separately.
        ScaleControls(Me, XSCALE, YSCALE)

        ' The new size must be stored after scaling; if it were skipped, every later resize would
        ' apply the same ratio again on top of this one.
        formHeight = Me.Height
        formWidth = Me.Width

        If Not IsPrinting Then
            panelCover.Visible = False
            Me.Refresh()
            Application.DoEvents()
        End If
    End Sub
    Private Sub FormworkDesign_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub toolAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrHandler

        ' This form is hidden before the analysis output form is shown, and the output is redrawn
        ' only once that form is visible.
        FormworkDesignForm.Visible = False
        FormworkAnalOutputForm.Visible = True
        FormworkCalculations.DrawOutputFmwk()

        Exit Sub
ErrHandler:
        ' Errors in switching views use the same handling: a cancel exits quietly, anything else
        ' shows the message and saves the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
 End Class
