' Every Public field here is module-level, so the forms and both check routines below read and
' write one shared copy, and the values carry over between calls.
Partial Module SpanInputCheck
    ''' <summary>
    ''' A PreviewPrintController renders pages to images for on-screen preview rather than sending
    ''' them to a printer; this single instance is shared through the module.
    ''' </summary>
    Public ppc As New Drawing.Printing.PreviewPrintController
    Public NewBlock As Boolean = False
    Public Savedn As Integer
    Public FirstTitle As Boolean
    Public SpanInputChanged As Boolean = False
    ''' <summary>
    ''' When FmwkInputChanged or CompInputChanged is True, the matching check routine clears
    ''' CompDesDone. Neither routine resets these flags itself.
    ''' </summary>
    Public FmwkInputChanged As Boolean = False
    Public CompInputChanged As Boolean = False
    Public ThisNewPage As Boolean = False
    Public MainFileName As String
    Public SavedNoofLines As Short
    Public InputOnly As Boolean
    Public SavedLoadPos As Short
    Public SavedLoadNo As Short
    Public SavedReprint As Boolean
    Public SavedReTrial As Boolean
    Public AllowPrint As Boolean
    Public PrintPageNoFile As Integer
    Public ThisPrintPageFile As Integer
    Public PrintLineFile As Integer
    Public DontShowSpan As Boolean
    Public InputDataComplete As Boolean
    Public FmwkSummaryComplete As Boolean
    Public FmwkAuditComplete As Boolean
    Public CompSummaryComplete As Boolean
    Public CompAuditComplete As Boolean
    Public PrintersSizeF As New System.Drawing.SizeF
    Public PrinterPageHeight As Integer
    Public PrinterPageWidth As Integer
    Public PrinterMarginTop As Integer
    Public PrinterMarginLeft As Integer
    Public Printerscalewidth As Single
    Public Printerscaleheight As Single
    Public PrinterCurrentX As Single
    Public PrinterCurrentY As Single
    Public SheetType As String
    Public UserName As String
    Public tCompanyName As String
    Public Standard As String
    Public ExitProgram As Integer
    Public ThisCancel As Boolean = False
    Public Formwork As Integer
    Public Composite As Integer
    Public FormstartFmwkInfo As Integer
    Public WindowSizeFmwkInfo As Integer
    ''' <summary>
    ''' VB arrays declared with (10) have indexes 0 to 10, so this holds eleven message strings.
    ''' </summary>
    Public Thismsg(10) As String
    Public FormStartCompInput As Integer
    Public MoveProps As Boolean
    Public MovePropsThisTime As Boolean
    Public CanSavePropMove As Boolean
    Public SavedProps As Boolean
    Public FormStartPT As Integer
    Public WindowSizePT As Integer
    Public AuditPrint As Boolean
    Public ThisHelpFile As String
    Public ThisTitle As String
    Public NoofBlocks As Integer
    Public SpansInBlock(10) As Integer 'No.of.spans in each block
    ''' <summary>
    ''' The block arrays are indexed by block and then by span. Both dimensions run 0 to 10.
    ''' </summary>
    Public OriginalSpanNo(10, 10) As Integer
    Public BlockSlabDepth(10, 10) As Single
    ''' <summary>
    ''' Support-indexed block arrays have one more slot on the second index than the span arrays, so
    ''' a block of N spans can hold N+1 support values. For example, 10 spans give supports up to
    ''' index 11.
    ''' </summary>
    Public BlockSupportWidth(10, 11) As Single
    Public BlockBearing(10, 11) As Single
    Public BlockSupIntEndCont(10, 11) As Short
    Public FmwkEffSpan(10) As Single
    Public BearingLHS(10) As Single
    Public BearingRHS(10) As Single
    Public BlockSpan(10, 10) As Double
    Public UserName1 As String
    Public CompanyName1 As String
    Public FmwkFormHeight As Integer
    Public FmwkFormWidth As Integer
    Public CompFormHeight As Integer
    Public CompFormWidth As Integer
    Public PointFormHeight As Integer
    Public PointFormWidth As Integer
    Public ReoFormHeight As Integer
    Public ReoFormWidth As Integer
    Public AnalFormHeight As Integer
    Public AnalFormWidth As Integer
    Public FmwkDesFormHeight As Integer
    Public FmwkDesFormWidth As Integer
    Public Des2Height As Integer
    Public Des2Width As Integer
    Public WindowSizeCompInput As Short
    Public FormStartAnalOutput As Short
    Public WindowSizeAnalOutput As Short
    Public FormStartReoInput As Short
    Public WindowSizeReoInput As Short
    Public FormStartChangeProp As Short
    Public WindowSizeChangeProp As Short
    Public FormStartFmwkDes As Short
    Public WindowSizeFmwkDes As Short
    Public FormStartFmwkDesII As Short
    Public WindowSizeFmwkDesII As Short
    Public FormStartMain As Short
    Public WindowSizeMain As Short
    Public FmwkInputMaximised As Boolean
    Public CompInputMaximised As Boolean
    Public PointInputMaximised As Boolean
    Public ReoInputMaximised As Boolean
    Public AnalMaximised As Boolean
    Public FmwkDesMaximised As Boolean
    Public Des2Maximised As Boolean
    Public MaxSteps As Integer
    Public ProjectName As String
    'SPAN INPUT...........................................................
    Public NoofSpans As Short
    ''' <summary>
    ''' Both check routines compare this only with "AS" and "BS". For any other value, the
    ''' standard-specific checks are skipped and both shrinkage flags end up as 2.
    ''' </summary>
    Public DesignStandard As String
    Public DesignStandardChange As Short
    Public BMT As Double
    Public FireResPeriod As Short
    Public FireSlabDepth As Short
    Public Coating As Short
    Public FrameType As String
    Public Mew As Single
    Public Hr As Short
    Public ProvProp As Short
    Public ProvPonding As Short
    Public PropType As Short
    Public PropFrameWidth As Short
    Public PropSpacing As Short
    Public WetConcRes As Short
    Public MPosAcc As Single
    Public MNegAcc As Single
    Public RIntAcc As Single
    Public REndAcc As Single
    Public StiffBearingEnd As Single
    Public StiffBearingInt As Single
    Public MomRedist As Short
    Public CrackControl As String
    ''' <summary>
    ''' CheckComp and CheckFmwk are set to 0 at the start of their check routine and to 1 on the
    ''' first problem found, so callers can test them afterwards.
    ''' </summary>
    Public CheckedSpanInfo As Short
    Public CheckedFmwk As Short
    Public CheckedComp As Short
    Public CheckedReo As Short
    Public CheckedPtLoad As Short
    Public XCount As Integer
    Public ThisXCount As Integer
    Public RibAttach As Integer
    Public HPPlusEnds As Integer
    Public PropChangesCancelled As Boolean
    Public PrintPointLoad As Short
    Public PrintSpanInfo As Integer
    Public PrintFmwkInfo As Integer
    Public PrintCompSlabInfo As Integer
    Public PrintReoInfo As Integer
    Public PrintInputData As Integer
    Public PrintFmwkAnal As Integer
    Public PrintFmwkDes As Integer
    Public PrintFmwkAudit As Integer
    Public PrintCompAnal As Integer
    Public PrintCompDesGraph As Integer
    Public PrintCompDesTable As Integer
    Public PrintCompDesAudit As Integer
    Public ExistingProject As Integer
    ''' <summary>
    ''' A check routine sets NewFmwkInfo or NewCompInfo to 0 only when it passes. A failed check
    ''' leaves the earlier value in place.
    ''' </summary>
    Public NewSpanInfo As Integer
    Public NewFmwkInfo As Integer
    Public NewCompInfo As Integer
    Public NewReoInfo As Integer
    Public NewPtLdInfo As Integer
    Public ProjectSaved As Integer
    Public msg As String

    Public StackdMatPos As Short

    'FORMWORK INPUT DATA......................................................
    Public PropWidth As Short                   'Available length of prop
    Public HPPlusExtra As Short
    Public IntEndContinuity As Short
    Public ChosenMeshAreaPrim As Single
    Public ChosenMeshAreaSec As Single
    Public ChosenMeshSize As String = ""
    Public Usage As String
    Public Exposure As String
    Public CompDesMtd As String
    Public DeckIncluded As Short
    Public CrackControlReoPos As String
    Public FlexCrackControl As Short
    Public DuctileMesh As String
    Public ThisLocation As Integer
    ''' <summary>
    ''' CompDesDone is cleared by either check routine when its input-changed flag is set.
    ''' </summary>
    Public CompDesDone As Boolean
    Public ReoQuickChoice As Boolean
    Public CrackControlReoChanged As Integer
    Public NegReoCentreChanged As Integer
    Public kcsChanged As Integer
    Public AnalysisOpt As Short
    Public txtNoofSpans As Short
    Public BandBeam As Short
    Public ShowCompositeinput As Integer
    ''' <summary>
    ''' CheckCompInput sets ShrinkReoFire and ShrinkReoRedist to 1 or 2 from the standard, the mesh
    ''' type, the fire period, the crack control reo position and the moment redistribution.
    ''' </summary>
    Public ShrinkReoFire As Integer
    Public ShrinkReoRedist As Integer
    ''' <summary>
    ''' Both check routines declare a local Short n that shadows this field, so their span loops
    ''' leave this module-level n unchanged.
    ''' </summary>
    Public n As Integer
    Public MsgBoxDisplayed As Boolean = False
    Public thisstep As Integer = 1
    Public AuditBlockNo As Integer = 0
    'SPAN INPUT - ARRAYS..................................................
    Public SpanLength(10) As Single
    Public SlabDepth(10) As Single
    ''' <summary>
    ''' The support arrays have one extra slot so that the support after the last span has room. For
    ''' example, with 10 spans the last support is index 11.
    ''' </summary>
    Public BandBeamDepth(11) As Single
    Public SupportWidth(11) As Single
    Public RHSSupportWidth(11) As Single
    Public RHSDeckEnd(10) As Short
    Public LHSDeckOverhang(10) As Single
    Public ThisLHSDeckOH(10) As Single
    Public RHSDeckOverhang(10) As Single
    Public ThisRHSDeckOH(10) As Single
    Public IntEndSup(11) As Short
    Public FmwkDefLimit(10) As Short
    Public MaxFmwkDef(10) As Single
    Public ConcDens(10) As Short
    Public ReoAllow(10) As Short
    Public StackdMat(10) As Single
    Public SuperDeadLoad(10) As Single
    Public ImposedLoad(10) As Single
    Public ConcStrength(10) As Single
    Public SlabDefCriterion(10) As String
    Public ImpLoadDefLimit(10) As Single
    Public ImpLdDefLimit2(10) As Single
    Public SlabDefLimit(10) As Single
    Public ShortTermFac(10) As Single
    Public LongTermFac(10) As Single
    Public kcs(10) As Double
    Public SpanMeshSize(10) As String
    Public CombFac(10) As Single

    'SPAN INPUT - TEXT BOXES..............................................
    Public txtSlabDepth(10) As String
    Public txtBandBeamDepth(11) As String
    Public txtSupportWidth(11) As String
    Public txtRHSDeckEnd(10) As String
    Public txtLHSDeckOverhang(10) As String
    Public txtRHSDeckOverhang(10) As String
    Public txtFmwkDefLimit(10) As String
    Public txtMaxDef(10) As String
    Public txtConcDens(10) As String
    Public txtReoAllow(10) As String
    Public txtStackdMat(10) As String

    'REINFORCEMENT INPUT DATA.............................................
    Public NegReoArea(11) As Single
    Public NegReoStrength(11) As Short
    Public NegReoDuctility(11) As String
    Public NegReoCentre(11) As Single
    Public NegReoEffLHS(11) As Single
    Public NegReoEffRHS(11) As Single
    Public FERArea(10) As Single
    Public FERStrength(10) As Short
    Public PosReoArea(10) As Single
    Public PosReoStrength(10) As Short
    Public PosReoDuctility(10) As String
    Public PosReoEffDepth(10) As Single
    Public PosReoEffLHS(10) As Single
    Public PosReoEffRHS(10) As Single
    Public TopDefReoArea(10) As Single
    Public TopDefReoCentre(10) As Single

    'REINFORCEMENT INPUT - TEXT BOXES.....................................
    Public txtNegReoArea(10) As String
    Public txtNegReoStrength(10) As String
    Public txtDuctilityClass(10) As String
    Public txtNegReoCentre(10) As String
    Public txtNegReoEffLHS(10) As String
    Public txtNegReoEffRHS(10) As String
    Public txtFERStrength(10) As String
    Public txtFERArea(10) As String
    Public txtPosReoArea(10) As String
    Public txtPosReoStrength(10) As String
    Public txtPosReoEffDepth(10) As String
    Public txtPosReoEffLHS(10) As String
    Public txtPosReoEffRHS(10) As String

    'TEXT BOX LABELS.................................................

    Public lblSpanNo(30) As String
    Public lblSupportNo(11) As String

    'VARIABLES...............................................
    '1. GENERAL......
    Public AstnegLHS(10) As Double
    Public AstnegRHS(10) As Double
    Public AstNegMidspan(10) As Double

    '3. PROPERTY CHANGES..............................................

    Public PrintInputFmwk As Boolean = False
    Public PrintInputComp As Boolean = False
    Public SummaryPrint As Boolean = False
    Public FmwkAuditPrint As Boolean = False
    Public CompAuditPrint As Boolean = False

    Public MidspanMoment(10) As Single
    Public MidspanMomkcs(10) As Single
    Private TotalLength As Single
    Private MaxSlabDepth As Single
    Private MaxLHOverhang As Single
    Private MaxRHOverhang As Single
    Private StartX As Single
    Private StartY As Single
    Private LengthSlab As Single

    ''' <summary>
    ''' Checks the composite-slab input form one span at a time and stops at the first missing or
    ''' zero entry. It then checks two form-wide selections and records the result in CheckedComp
    ''' and NewCompInfo. Finally it recalculates via CALCkcs and sets the shrinkage reinforcement
    ''' flags.
    ''' </summary>
    Public Sub CheckCompInput()
        'This subroutine checks that all required data has been input
        Dim n As Short

        ' Any runtime error jumps to the handler at label 100, which either exits quietly on a
        ' cancel or reports the error and saves the project.
        On Error GoTo 100

        CheckedComp = 0 'Initialise variable to 0 to indicate nothing wrong

        ' Changed composite input means any earlier composite design result no longer matches, so
        ' the done flag is cleared before checking.
        If CompInputChanged = True Then CompDesDone = False

        'SUPERIMPOSED DEAD LOADS

        For n = 1 To NoofSpans
            ' The superimposed dead load is tested only for an empty box, so a typed zero passes.
            If CompositeInputForm.txtSuperDeadLoad(n).Text = "" Then
                msg = MsgBox("Check superimposed dead loads", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                CompositeInputForm.txtSuperDeadLoad(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            'IMPOSED LOADS

            If CompositeInputForm.txtImposedLoad(n).Text = "" Then
                msg = MsgBox("Check imposed loads", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                CompositeInputForm.txtImposedLoad(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            'CONCRETE STRENGTH

            If CompositeInputForm.txtConcStrength(n).Text = "" Or ConcStrength(n) = 0 Then
                msg = MsgBox("Check concrete strength", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                CompositeInputForm.txtConcStrength(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            'SLAB DEFLECTION CRITERION

            If CompositeInputForm.txtSlabDefCriterion(n).Text = "" Then
                If DesignStandard = "AS" Then
                    msg = MsgBox("Check slab deflection criterion", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                End If

                If DesignStandard = "BS" Then
                    msg = MsgBox("Check slab deflection limit under imposed loads", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                End If
                CompositeInputForm.txtSlabDefCriterion(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            ' The meaning of the slab deflection limit box also follows the standard: a general
            ' limit for "AS" and a total-load limit for "BS". Both empty and zero values fail.
            If CompositeInputForm.txtSlabDefLimit(n).Text = "" Or SlabDefLimit(n) = 0 Then
                If DesignStandard = "AS" Then
                    msg = MsgBox("Check slab deflection limit", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                End If

                If DesignStandard = "BS" Then
                    msg = MsgBox("Check slab deflection limit under total loads", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                End If
                CompositeInputForm.txtSlabDefLimit(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            'LIVE LOAD FACTORS (AS ONLY)

            If DesignStandard = "AS" And (CompositeInputForm.txtShortTermFac(n).Text = "" Or ShortTermFac(n) = 0) Then
                msg = MsgBox("Check short term live load factors", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                CompositeInputForm.txtShortTermFac(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            If DesignStandard = "AS" And (CompositeInputForm.txtLongTermFac(n).Text = "" Or LongTermFac(n) = 0) Then
                msg = MsgBox("Check long term live load factors", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                CompositeInputForm.txtLongTermFac(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            'CONNECTION FACTORS (AS ONLY)

            If DesignStandard = "AS" And (CompositeInputForm.txtkcs(n).Text = "" Or kcs(n) = 0.0#) Then
                msg = MsgBox("Check kcs values", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                CompositeInputForm.txtkcs(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            If DesignStandard = "AS" And (CompositeInputForm.txtCombFac(n).Text = "" Or CombFac(n) = 0.0#) Then
                msg = MsgBox("Check combination live load factors", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                CompositeInputForm.txtCombFac(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            'IMPOSED LOADS DEFLECTION LIMIT(BS ONLY)

            If DesignStandard = "BS" And (CompositeInputForm.txtImpLdDefLim2(n).Text = "" Or ImpLdDefLimit2(n) = 0) Then
                msg = MsgBox("Check deflection limit under imposed loads", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                CompositeInputForm.txtImpLdDefLim2(n).Focus()
                CheckedComp = 1 'Indicates something missing
                Exit For
            End If

            'CRACK CONTROL REINFORCEMENT (AS ONLY)

            If DesignStandard = "AS" And CompositeInputForm.cmbMesh.SelectedIndex = 2 Then
                If CompositeInputForm.cmbMeshSpan(n).Text = "" Or CompositeInputForm.cmbMeshSpan(n).SelectedIndex = 0 Then
                    msg = MsgBox("Check crack control mesh sizes", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    CompositeInputForm.cmbMeshSpan(n).Focus()
                    CheckedComp = 1 'Indicates something missing
                    Exit For
                End If
            Else
                ' Mesh choice index 1 means one mesh size for the whole slab, so it is checked
                ' only on the first pass (n = 1) to avoid repeating the same message for every
                ' span.
                If DesignStandard = "AS" And CompositeInputForm.cmbMesh.SelectedIndex = 1 And n = 1 Then
                    If CompositeInputForm.cmbMeshSize.Text = "" Or CompositeInputForm.cmbMeshSize.SelectedIndex = 0 Then
                        msg = MsgBox("Check crack control mesh size", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        CompositeInputForm.cmbMeshSize.Focus()
                        CheckedComp = 1
                        Exit For
                    End If
                End If
            End If
        Next n

        ' These checks run after the loop even when a span check has already failed, so one call
        ' can show up to three messages. A SelectedIndex of -1 (nothing chosen) fails here.
        If Not CompositeInputForm.cmbRedist.SelectedIndex = 0 And Not CompositeInputForm.cmbRedist.SelectedIndex = 1 Then 'Check moment distribution way selection
            msg = MsgBox("Check moment redistribution selection", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            CheckedComp = 1
        End If

        ' The single location box for negative reo is needed only when there are interior supports
        ' (more than one span) and the first define-reo option is selected.
        If NoofSpans > 1 And CompositeInputForm.cmbDefineReo.SelectedIndex = 0 And CompositeInputForm.txtNegReoCentreAll.Text = "" Then
            msg = MsgBox("Check location of negative reo", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            CheckedComp = 1
        End If

        ' NewCompInfo is cleared only on full success, so a failed check keeps the form flagged as
        ' new.
        If CheckedComp = 0 Then NewCompInfo = 0 'Indicates that everything's OK

        ' The next two steps run whether or not the checks passed.
        ShowCompositeinput = 1
        CALCkcs()

        ' Under "AS" with the "Amended" setting, the flags depend on the mesh type. Normal mesh
        ' gives ShrinkReoFire = 1 with a fire period and 2 without, and ShrinkReoRedist = 1 for
        ' "Top" reo and 2 otherwise.
        If DesignStandard = "AS" And Standard = "Amended" Then

            If DuctileMesh = "Normal" Then
                If FireResPeriod > 0 Then
                    ShrinkReoFire = 1
                Else
                    ShrinkReoFire = 2
                End If
                If CrackControlReoPos = "Top" Then
                    ShrinkReoRedist = 1
                Else
                    ShrinkReoRedist = 2
                End If
            Else    'Ductile mesh chosen
                ' With ductile mesh, ShrinkReoFire is assigned only when the fire period is zero,
                ' and ShrinkReoRedist only for "Top" reo with MomRedist = 0 or for non-top reo. In
                ' the other cases both keep whatever an earlier call left.
                If FireResPeriod > 0 Then
                Else
                    ShrinkReoFire = 2
                End If
                If CrackControlReoPos = "Top" Then
                    If MomRedist = 0 Then
                        ShrinkReoRedist = 1
                    End If

                Else
                    ShrinkReoRedist = 2
                End If
            End If
        Else
            ' Outside the amended "AS" case, "AS" sets both flags to 1 and every other standard
            ' sets both to 2.
            If DesignStandard = "AS" Then
                ShrinkReoRedist = 1
                ShrinkReoFire = 1
            Else
                ShrinkReoRedist = 2
                ShrinkReoFire = 2
            End If
        End If


        Exit Sub

100:
        ' The error text is compared with the cancel message so that a user cancel ends the
        ' routine without any report or save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' For any other error, the code shows the error text and a contact notice, then saves the
        ' project before the routine ends.
        SaveProject()

    End Sub

    ''' <summary>
    ''' Checks the formwork input form span by span, stopping at the first missing or zero entry,
    ''' and then checks the prop provision selection. It records the result in CheckedFmwk and
    ''' NewFmwkInfo. Unlike CheckCompInput, it runs no recalculation afterwards.
    ''' </summary>
    Public Sub CheckFmwkInput()
        'This subroutine checks that all required data has been input
        Dim n As Short

        On Error GoTo 100


        ' The changed-input test comes before the flag reset, mirroring CheckCompInput, so any
        ' formwork change clears CompDesDone even if the check then fails.
        If FmwkInputChanged = True Then CompDesDone = False
        CheckedFmwk = 0 'Initialise variable to 0 to indicate nothing wrong

        ' As in the composite check, only the first failing field across all spans is reported and
        ' focused, and later spans are skipped.
        For n = 1 To NoofSpans
            'RIB DEFLECTION LIMIT
            If FormworkInputForm.txtFmwkDefLimit(n).Text = "" Or FmwkDefLimit(n) = 0 Then
                msg = MsgBox("Check rib deflection limit", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                FormworkInputForm.txtFmwkDefLimit(n).Focus()
                CheckedFmwk = 1 'Indicates missing item
                Exit For
            End If

            'MAXIMUM DEFLECTION (BS ONLY)

            If DesignStandard = "BS" And (FormworkInputForm.txtMaxDef(n).Text = "" Or MaxFmwkDef(n) = 0) Then
                msg = MsgBox("Check maximum deflection", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                FormworkInputForm.txtMaxDef(n).Focus()
                CheckedFmwk = 1 'Indicates something missing
                Exit For
            End If

            'CONCRETE DENSITY

            If FormworkInputForm.txtConcDens(n).Text = "" Or ConcDens(n) = 0 Then
                msg = MsgBox("Check concrete density", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                FormworkInputForm.txtConcDens(n).Focus()
                CheckedFmwk = 1 'Indicates something missing
                Exit For
            End If

            'ALLOWANCE FOR REO WEIGHT

            If FormworkInputForm.txtReoAllow(n).Text = "" Then
                msg = MsgBox("Check allowance for reo weight", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                FormworkInputForm.txtReoAllow(n).Focus()
                CheckedFmwk = 1 'Indicates something missing
                Exit For
            End If

            'STACKED MATERIALS

            If FormworkInputForm.txtStackdMat(n).Text = "" Then
                msg = MsgBox("Check stacked material load", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                FormworkInputForm.txtStackdMat(n).Focus()
                CheckedFmwk = 1 'Indicates something missing
                Exit For
            End If
        Next n

        ' Only indexes 0 and 1 are valid choices for prop provision, so -1 (nothing chosen) or any
        ' later item fails. This runs even after a span check has failed.
        If FormworkInputForm.cmbAddProp.SelectedIndex < 0 Or FormworkInputForm.cmbAddProp.SelectedIndex > 1 Then 'Check prop layout selection exists
            msg = MsgBox("Check provision of props", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            CheckedFmwk = 1
        End If

        ' NewFmwkInfo is cleared only when every check passed.
        If CheckedFmwk = 0 Then NewFmwkInfo = 0 'Indicates that everything's OK

        Exit Sub

100:
        ' The same handler as CheckCompInput: a cancel exits silently, and any other error is
        ' shown and followed by a project save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

End Module
