' Saves a slab design project to a sequential text file and loads it back, using the Visual Basic
' FileOpen, WriteLine and Input file functions. SaveProject writes the values held in
' SpanInputCheck, the point-load arrays and the FormworkCalculations prop counts one field at a
' time. OpenProject reads them back in exactly the same order, so any field added, removed or made
' conditional must change identically in both methods. ProjectPath, UserAction, Save_Or_SaveAs and
' the loop counters SpnNo, SprtNo and Loadno are shared module state, and OpenProject's error
' handler inspects SpnNo. OpenProject accepts shorter files from earlier layouts by trapping read
' errors, filling defaults and resuming.
Imports System
Imports Microsoft.VisualBasic.Strings
Imports System.Math
Imports System.IO

Module FileManagement
    ''' <summary>
    ''' SaveProject sets this to 1 when it refuses to save or the dialog is cancelled; nothing in
    ''' this module sets it back to 0.
    ''' </summary>
    Public Cancelled As Short
    Dim TargetFile As Short
    Dim ExistProject As Short
    ''' <summary>
    ''' An empty value means the project has no file yet, so SaveProject must ask for one.
    ''' OpenProject sets it to the file chosen in its dialog.
    ''' </summary>
    Public ProjectPath As String
    ''' <summary>
    ''' Kept at module level, so its last value is still there when OpenProject's error handler runs
    ''' and uses it to tell which section failed.
    ''' </summary>
    Dim SpnNo As Short
    Dim SprtNo As Short
    Dim MsgResult As String
    Dim Loadno As Short
    ''' <summary>
    ''' The value "SaveAs" makes SaveProject show the dialog even when ProjectPath is already set.
    ''' </summary>
    Public Save_Or_SaveAs As String
    ''' <summary>
    ''' Holds a DialogResult as an integer; 2 is DialogResult.Cancel.
    ''' </summary>
    Public UserAction As Integer

    ''' <summary>
    ''' Checks the name and span count, chooses a path, applies a legacy prop-frame mapping and then
    ''' writes every field in the fixed order OpenProject expects. It sets ProjectSaved to 1 only
    ''' after the file has been closed normally.
    ''' </summary>
    Public Sub SaveProject()
        On Error GoTo ErrHandler

        ' A refusal ends the callers' save loops, as a cancelled dialog does.
        If SpanInputCheck.ProjectName = "" Then
            SpanInputCheck.msg = MsgBox("Enter a project name before saving", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            Cancelled = 1
            Exit Sub
        ElseIf SpanInputCheck.NoofSpans = 0 Then
            SpanInputCheck.msg = MsgBox("There must be more than 1 span before saving", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            Cancelled = 1
            Exit Sub
        End If

        '   trap for no project name

        If SpanInputCheck.ProjectName <> "" And SpanInputCheck.NoofSpans <> 0 Then

            ' The dialog is configured on every call, even when it will not be shown, and it
            ' proposes ProjectName.cdk as the file name.
            SpanInformationForm.SavingProjectsSave.DefaultExt = "cdk"
            SpanInformationForm.SavingProjectsSave.FileName = SpanInputCheck.ProjectName & ".cdk"
            SpanInformationForm.SavingProjectsSave.Filter = "Belrera Project File | *.cdk"
            UserAction = 0
            ' The first save of a project always prompts. Later saves reuse ProjectPath without
            ' asking, unless a Save As was requested.
            If ProjectPath = "" Then
                UserAction = SpanInformationForm.SavingProjectsSave.ShowDialog
                If UserAction = 2 Then Cancelled = 1 : Exit Sub
                ProjectPath = SpanInformationForm.SavingProjectsSave.FileName
            Else
                If Save_Or_SaveAs = "SaveAs" Then
                    UserAction = SpanInformationForm.SavingProjectsSave.ShowDialog
                    If UserAction = 2 Then Cancelled = 1 : Exit Sub
                    ProjectPath = SpanInformationForm.SavingProjectsSave.FileName
                End If
            End If

            ' UserAction is module-level. It is cleared before the dialogs above, so it only
            ' holds a dialog result when a dialog was shown here.
            If UserAction = 2 Then Exit Sub

            ' Clearing the flag makes Save As a one-shot request: the next plain save writes to
            ' the path chosen this time.
            Save_Or_SaveAs = ""

            SpanInformationForm.lblSave.Visible = True
            ' Refresh repaints at once, so the label shows before the synchronous write ties up
            ' the UI thread.
            SpanInformationForm.Refresh()


            'Following code lines are for backward compatibility for when the superceded variables ProvProp and WetConcRes used to be inputted
            If SpanInputCheck.ProvProp = 0 And SpanInputCheck.FrameType = "Steel" Then

                ' WetConcRes 1 maps to 5 and 0 maps to 6; any other value leaves PropFrameWidth as
                ' it is. OpenProject maps 5 back to 1 and 6 back to 0, so the pair round-trips.
                If SpanInputCheck.WetConcRes = 1 Then

                    SpanInputCheck.PropFrameWidth = 5

                ElseIf SpanInputCheck.WetConcRes = 0 Then

                    SpanInputCheck.PropFrameWidth = 6

                End If

            End If

            ' FreeFile returns an unused file number. It is stored at module level so the error
            ' handler can close the same file.
            TargetFile = FreeFile()

            ' OpenMode.Output creates the file or overwrites an existing one.
            FileOpen(TargetFile, ProjectPath, OpenMode.Output)
            ' These defaults are applied before the header is written, so the file never stores an
            ' empty standard. OpenProject applies the same defaults after reading.
            If SpanInputCheck.DesignStandard = "" Then
                SpanInputCheck.DesignStandard = "AS"
            End If
            If SpanInputCheck.Standard = "" Then
                SpanInputCheck.Standard = "Amended"
            End If
            ' The header holds eight comma-separated fields on one line. NoofSpans, one of them,
            ' sizes every later loop in both methods.
            WriteLine(TargetFile, SpanInputCheck.ProjectName, SpanInputCheck.DesignStandard, SpanInputCheck.BMT, SpanInputCheck.RibAttach, SpanInputCheck.HPPlusEnds, _
            SpanInputCheck.FireResPeriod, SpanInputCheck.NoofSpans, SpanInputCheck.BandBeam)

            ' Four lines per span; three spans give 12 lines.
            For SpnNo = 1 To SpanInputCheck.NoofSpans

                WriteLine(TargetFile, SpanInputCheck.SpanLength(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.SlabDepth(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.ThisLHSDeckOH(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.ThisRHSDeckOH(SpnNo))

            Next SpnNo

            ' There are NoofSpans+1 supports, and RHSDeckEnd is indexed one lower, from 0 to
            ' NoofSpans. With 3 spans this writes supports 1 to 4 and RHSDeckEnd(0) to
            ' RHSDeckEnd(3): 12 lines.
            For SprtNo = 1 To SpanInputCheck.NoofSpans + 1

                WriteLine(TargetFile, SpanInputCheck.SupportWidth(SprtNo))

                WriteLine(TargetFile, SpanInputCheck.BandBeamDepth(SprtNo))

                WriteLine(TargetFile, SpanInputCheck.RHSDeckEnd(SprtNo - 1))

            Next SprtNo

            WriteLine(TargetFile, SpanInputCheck.ProvPonding, SpanInputCheck.ProvProp, SpanInputCheck.PropType, SpanInputCheck.PropSpacing, _
                SpanInputCheck.PropFrameWidth, SpanInputCheck.AnalysisOpt)

            For SpnNo = 1 To SpanInputCheck.NoofSpans
                WriteLine(TargetFile, SpanInputCheck.FmwkDefLimit(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.ConcDens(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.ReoAllow(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.StackdMat(SpnNo))
                ' MaxFmwkDef is written only for BS. OpenProject reads it under the same test,
                ' relying on DesignStandard already read from the header, so a BS file has five
                ' lines per span here and any other file has four.
                If SpanInputCheck.DesignStandard = "BS" Then
                    WriteLine(TargetFile, SpanInputCheck.MaxFmwkDef(SpnNo))
                End If

            Next SpnNo

            WriteLine(TargetFile, SpanInputCheck.Exposure, SpanInputCheck.MomRedist, SpanInputCheck.Usage, SpanInputCheck.CompDesMtd, SpanInputCheck.DeckIncluded, _
            SpanInputCheck.CrackControl, SpanInputCheck.CrackControlReoPos)

            ' Eleven lines per span, in this exact order.
            For SpnNo = 1 To SpanInputCheck.NoofSpans

                WriteLine(TargetFile, SpanInputCheck.SuperDeadLoad(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.ImposedLoad(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.ConcStrength(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.SlabDefLimit(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.SlabDefCriterion(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.ShortTermFac(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.LongTermFac(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.kcs(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.CombFac(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.ImpLoadDefLimit(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.ImpLdDefLimit2(SpnNo))

            Next SpnNo

            ' Negative reinforcement exists only at interior supports, from 2 to NoofSpans. A
            ' single-span project writes nothing here; 4 spans write supports 2, 3 and 4, which is
            ' 18 lines.
            For SprtNo = 2 To SpanInputCheck.NoofSpans

                WriteLine(TargetFile, SpanInputCheck.NegReoArea(SprtNo))

                WriteLine(TargetFile, SpanInputCheck.NegReoStrength(SprtNo))

                WriteLine(TargetFile, SpanInputCheck.NegReoDuctility(SprtNo))

                WriteLine(TargetFile, SpanInputCheck.NegReoCentre(SprtNo))

                WriteLine(TargetFile, SpanInputCheck.NegReoEffLHS(SprtNo))

                WriteLine(TargetFile, SpanInputCheck.NegReoEffRHS(SprtNo))

            Next SprtNo

            ' Seven lines per span.
            For SpnNo = 1 To SpanInputCheck.NoofSpans

                WriteLine(TargetFile, SpanInputCheck.FERArea(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.FERStrength(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.PosReoArea(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.PosReoStrength(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.PosReoEffDepth(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.PosReoEffLHS(SpnNo))

                WriteLine(TargetFile, SpanInputCheck.PosReoEffRHS(SpnNo))


            Next SpnNo

            ' The path is stored in the file, but OpenProject replaces it with the name picked in
            ' its dialog, so this copy never decides where later saves go.
            WriteLine(TargetFile, ProjectPath)

            ' PropWidth is the point from which OpenProject stops aborting on a read error and
            ' starts filling defaults instead.
            WriteLine(TargetFile, SpanInputCheck.PropWidth)

            For SpnNo = 1 To SpanInputCheck.NoofSpans

                WriteLine(TargetFile, SpanInputCheck.PosReoDuctility(SpnNo))

            Next SpnNo

            ' These single-line fields are the ones OpenProject's error handler defaults, in this
            ' order, when an older file ends early.
            WriteLine(TargetFile, SpanInputCheck.FlexCrackControl)
            WriteLine(TargetFile, SpanInputCheck.DuctileMesh)
            WriteLine(TargetFile, SpanInputCheck.Standard)
            WriteLine(TargetFile, SpanInputCheck.Coating)
            WriteLine(TargetFile, SpanInputCheck.ShrinkReoFire)
            WriteLine(TargetFile, SpanInputCheck.ShrinkReoRedist)
            WriteLine(TargetFile, SpanInputCheck.FrameType)
            WriteLine(TargetFile, SpanInputCheck.IntEndContinuity)
            WriteLine(TargetFile, SpanInputCheck.StackdMatPos)

            '   Temporary code to ensure backward compatibility. pointloadExists, Noofpointloads will come from the form in all instances in time. 1.8.18
            If NoofPointloads > 0 Then PointLoadExists = True
            ' The flag and the count come first, then 18 lines per load; two loads give 36 lines.
            WriteLine(TargetFile, PointLoadExists)
            WriteLine(TargetFile, NoofPointloads)

            For Loadno = 1 To NoofPointloads

                WriteLine(TargetFile, PointLoadValue(Loadno))
                WriteLine(TargetFile, xcoordinate(Loadno))
                WriteLine(TargetFile, LoadClass(Loadno))
                WriteLine(TargetFile, StartPoint(Loadno))
                WriteLine(TargetFile, EndPoint(Loadno))
                WriteLine(TargetFile, LoadWidth(Loadno))
                WriteLine(TargetFile, LoadLength(Loadno))
                WriteLine(TargetFile, LoadArea(Loadno))
                WriteLine(TargetFile, PointLoad(Loadno))
                WriteLine(TargetFile, LineLoad(Loadno))
                WriteLine(TargetFile, MovingLoad(Loadno))
                WriteLine(TargetFile, StaticLoad(Loadno))

                WriteLine(TargetFile, MovLdAnalPos(Loadno))

                WriteLine(TargetFile, Wheel(Loadno))
                WriteLine(TargetFile, WheelWidth(Loadno))
                WriteLine(TargetFile, WheelLength(Loadno))
                WriteLine(TargetFile, LineLoadWidth(Loadno))

                WriteLine(TargetFile, Linearea(Loadno))

            Next Loadno


            ' The flag is always written. The block section below follows only when the flag is
            ' set, and OpenProject reads that section only when it reads the flag as True.
            WriteLine(TargetFile, SpanInputCheck.MoveProps) 'changed 19.8.15
            If MoveProps = True Then
                WriteLine(TargetFile, NoofBlocks)

                ' Six lines per span. The last span adds IntEndSup(NoofSpans+1) for the far end
                ' support, so 3 spans give 19 lines.
                For SpnNo = 1 To SpanInputCheck.NoofSpans
                    WriteLine(TargetFile, SpanInputCheck.BearingLHS(SpnNo))
                    WriteLine(TargetFile, SpanInputCheck.BearingRHS(SpnNo))
                    WriteLine(TargetFile, SpanInputCheck.FmwkEffSpan(SpnNo))

                    WriteLine(TargetFile, FormworkCalculations.NoofProps(SpnNo))
                    WriteLine(TargetFile, FormworkCalculations.NoofEdgeProps(SpnNo))
                    WriteLine(TargetFile, SpanInputCheck.IntEndSup(SpnNo))
                    If SpnNo = SpanInputCheck.NoofSpans Then WriteLine(TargetFile, SpanInputCheck.IntEndSup(SpnNo + 1))
                Next SpnNo
                ' Loadno is reused here as a block index. Each block writes its span count, then
                ' six lines per span, then three lines for the closing support at index
                ' SpansInBlock+1. A 2-span block gives 1+12+3 = 16 lines.
                For Loadno = 1 To NoofBlocks
                    WriteLine(TargetFile, SpanInputCheck.SpansInBlock(Loadno))
                    For SpnNo = 1 To SpanInputCheck.SpansInBlock(Loadno)
                        WriteLine(TargetFile, SpanInputCheck.BlockSpan(Loadno, SpnNo))
                        WriteLine(TargetFile, SpanInputCheck.BlockSlabDepth(Loadno, SpnNo))

                        WriteLine(TargetFile, SpanInputCheck.BlockBearing(Loadno, SpnNo))
                        WriteLine(TargetFile, SpanInputCheck.BlockSupportWidth(Loadno, SpnNo))

                        WriteLine(TargetFile, SpanInputCheck.BlockSupIntEndCont(Loadno, SpnNo))
                        WriteLine(TargetFile, SpanInputCheck.OriginalSpanNo(Loadno, SpnNo))
                        If SpnNo = SpanInputCheck.SpansInBlock(Loadno) Then
                            WriteLine(TargetFile, SpanInputCheck.BlockBearing(Loadno, SpnNo + 1))
                            WriteLine(TargetFile, SpanInputCheck.BlockSupportWidth(Loadno, SpnNo + 1))
                            WriteLine(TargetFile, SpanInputCheck.BlockSupIntEndCont(Loadno, SpnNo + 1))
                        End If
                    Next SpnNo
                Next Loadno
            End If
            ' Two lines per span.
            For SpnNo = 1 To SpanInputCheck.NoofSpans
                WriteLine(TargetFile, SpanInputCheck.TopDefReoArea(SpnNo))
                WriteLine(TargetFile, SpanInputCheck.TopDefReoCentre(SpnNo))
            Next SpnNo
            WriteLine(TargetFile, SpanInputCheck.ThisLocation)

            WriteLine(TargetFile, SpanInputCheck.ChosenMeshSize)

            ' One mesh size per span.
            For MeshNo As Integer = 1 To SpanInputCheck.NoofSpans
                WriteLine(TargetFile, SpanInputCheck.SpanMeshSize(MeshNo))
            Next

            WriteLine(TargetFile, SpanInputCheck.ReoQuickChoice)

            ' Closing the file flushes everything written; only after this is the project marked
            ' saved.
            FileClose(TargetFile)

            ' OpenProject sets this back to 0 after loading.
            SpanInputCheck.ProjectSaved = 1
            SpanInformationForm.lblSave.Visible = False

        End If

        Exit Sub
ErrHandler:
        ' An error whose text is "Cancel was selected." ends the sub quietly. Any other error is
        ' shown and the file number is closed. ProjectSaved is not set on this path.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        FileClose(TargetFile)

    End Sub
    ''' <summary>
    ''' Lets the user pick a file, resets the project and reads the fields in SaveProject's order.
    ''' It then adjusts legacy values and passes the result to SpanInputCheck.ReturnSpanInput. Read
    ''' errors go to ErrHandler, which either stops reading or fills a default and resumes.
    ''' </summary>
    Public Sub OpenProject()



        On Error GoTo ErrHandler
        ' The two temporaries hold the block settings read from the file, so they can be put back
        ' after later steps change them. TDRAchecked and PropWidthReached record how far reading
        ' got, for the error handler.
        Dim TempMoveProps As Boolean
        Dim TempNoofBlocks As Integer
        Dim TDRAchecked As Boolean = False
        Dim PropWidthReached As Boolean = False

        ' On Cancel (2) the sub returns before anything is reset.
        UserAction = SpanInformationForm.SavingProjectsOpen.ShowDialog
        If UserAction = 2 Then Exit Sub

        ' Runs only after a file has been chosen in the dialog.
        NewProject()

        ' The span count is zeroed before reading. NoofBlocks is cleared only when MoveProps is
        ' already False at this point.
        SpanInputCheck.NoofSpans = 0
        SpanInputCheck.ExistingProject = 1
        If SpanInputCheck.MoveProps = False Then
            SpanInputCheck.NoofBlocks = 0
        End If
        ' ProjectPath takes the file chosen in the dialog.
        ProjectPath = SpanInformationForm.SavingProjectsOpen.FileName

        If ProjectPath = "" Then Exit Sub

        If SpanInformationForm.SavingProjectsOpen.FileName = "" Then Exit Sub

        If UserAction = 2 Then Exit Sub

        ' The file number is kept at module level so the CloseProject label can close it on both
        ' the normal path and the error path.
        ExistProject = FreeFile()

        FileOpen(ExistProject, ProjectPath, OpenMode.Input)

        ' Input fills each variable from the next delimited field and converts it to that
        ' variable's type. A type mismatch or end of file raises an error and jumps to ErrHandler.
        Input(ExistProject, SpanInputCheck.ProjectName)
        Input(ExistProject, SpanInputCheck.DesignStandard)
        Input(ExistProject, SpanInputCheck.BMT)
        Input(ExistProject, SpanInputCheck.RibAttach)
        Input(ExistProject, SpanInputCheck.HPPlusEnds)

        Input(ExistProject, SpanInputCheck.FireResPeriod)

        ' Every later loop is sized by this value; a wrong count shifts every field after it.
        Input(ExistProject, SpanInputCheck.NoofSpans)

        Input(ExistProject, SpanInputCheck.BandBeam)

        For SpnNo = 1 To SpanInputCheck.NoofSpans

            Input(ExistProject, SpanInputCheck.SpanLength(SpnNo))
            Input(ExistProject, SpanInputCheck.SlabDepth(SpnNo))

            Input(ExistProject, SpanInputCheck.ThisLHSDeckOH(SpnNo))
            Input(ExistProject, SpanInputCheck.ThisRHSDeckOH(SpnNo))

        Next SpnNo

        For SprtNo = 1 To SpanInputCheck.NoofSpans + 1

            Input(ExistProject, SpanInputCheck.SupportWidth(SprtNo))
            Input(ExistProject, SpanInputCheck.BandBeamDepth(SprtNo))
            ' Indexed one lower, from 0 to NoofSpans, matching the save.
            Input(ExistProject, SpanInputCheck.RHSDeckEnd(SprtNo - 1))

        Next SprtNo

        Input(ExistProject, SpanInputCheck.ProvPonding)


        Input(ExistProject, SpanInputCheck.ProvProp)

        Input(ExistProject, SpanInputCheck.PropType)

        Input(ExistProject, SpanInputCheck.PropSpacing)

        Input(ExistProject, SpanInputCheck.PropFrameWidth)


        Input(ExistProject, SpanInputCheck.AnalysisOpt)

        For SpnNo = 1 To SpanInputCheck.NoofSpans

            Input(ExistProject, SpanInputCheck.FmwkDefLimit(SpnNo))
            If SpnNo = 1 And SpanInputCheck.FmwkDefLimit(SpnNo) > 0 Then
            End If

            Input(ExistProject, SpanInputCheck.ConcDens(SpnNo))

            Input(ExistProject, SpanInputCheck.ReoAllow(SpnNo))

            Input(ExistProject, SpanInputCheck.StackdMat(SpnNo))

            ' This test depends on DesignStandard, which was read from the header above.
            If SpanInputCheck.DesignStandard = "BS" Then 'Moved 29.4.16 to be inside design standard routine
                Input(ExistProject, SpanInputCheck.MaxFmwkDef(SpnNo))

            End If

        Next SpnNo

        Input(ExistProject, SpanInputCheck.Exposure)


        Input(ExistProject, SpanInputCheck.MomRedist)

        Input(ExistProject, SpanInputCheck.Usage) 'Solid, Compos. Double or Continuous

        Input(ExistProject, SpanInputCheck.CompDesMtd)

        Input(ExistProject, SpanInputCheck.DeckIncluded)

        Input(ExistProject, SpanInputCheck.CrackControl)

        Input(ExistProject, SpanInputCheck.CrackControlReoPos)

        For SpnNo = 1 To SpanInputCheck.NoofSpans

            Input(ExistProject, SpanInputCheck.SuperDeadLoad(SpnNo))

            Input(ExistProject, SpanInputCheck.ImposedLoad(SpnNo))


            Input(ExistProject, SpanInputCheck.ConcStrength(SpnNo))

            Input(ExistProject, SpanInputCheck.SlabDefLimit(SpnNo))

            Input(ExistProject, SpanInputCheck.SlabDefCriterion(SpnNo))

            Input(ExistProject, SpanInputCheck.ShortTermFac(SpnNo))

            Input(ExistProject, SpanInputCheck.LongTermFac(SpnNo))

            Input(ExistProject, SpanInputCheck.kcs(SpnNo))

            Input(ExistProject, SpanInputCheck.CombFac(SpnNo))

            Input(ExistProject, SpanInputCheck.ImpLoadDefLimit(SpnNo))

            Input(ExistProject, SpanInputCheck.ImpLdDefLimit2(SpnNo))

        Next SpnNo

        ' Interior supports only, as in the save.
        For SprtNo = 2 To SpanInputCheck.NoofSpans
            Input(ExistProject, SpanInputCheck.NegReoArea(SprtNo))
            Input(ExistProject, SpanInputCheck.NegReoStrength(SprtNo))
            Input(ExistProject, SpanInputCheck.NegReoDuctility(SprtNo))

            Input(ExistProject, SpanInputCheck.NegReoCentre(SprtNo))

            Input(ExistProject, SpanInputCheck.NegReoEffLHS(SprtNo))
            Input(ExistProject, SpanInputCheck.NegReoEffRHS(SprtNo))

        Next SprtNo

        For SpnNo = 1 To SpanInputCheck.NoofSpans
            Input(ExistProject, SpanInputCheck.FERArea(SpnNo))
            Input(ExistProject, SpanInputCheck.FERStrength(SpnNo))

            Input(ExistProject, SpanInputCheck.PosReoArea(SpnNo))
            Input(ExistProject, SpanInputCheck.PosReoStrength(SpnNo))

            Input(ExistProject, SpanInputCheck.PosReoEffDepth(SpnNo))
            Input(ExistProject, SpanInputCheck.PosReoEffLHS(SpnNo))
            Input(ExistProject, SpanInputCheck.PosReoEffRHS(SpnNo))

        Next SpnNo

        If SpanInputCheck.ConcStrength(1) > 0 And SpanInputCheck.ConcDens(1) > 0 Then
            If SpanInputCheck.NoofSpans = 1 _
                Or SpanInputCheck.NoofSpans > 1 And SpanInputCheck.NegReoCentre(2) > 0 And Len(SpanInputCheck.NegReoDuctility(2)) > 0 Then

            End If

        End If
        ' The stored path is read only to consume its field; the next line replaces it.
        Input(ExistProject, ProjectPath)

        ProjectPath = SpanInformationForm.SavingProjectsOpen.FileName 'Replaces erroneus path given in file


        ' The flag is set before the read, so a file that ends exactly at PropWidth is already
        ' handled by the default-filling branch of ErrHandler.
        PropWidthReached = True
        Input(ExistProject, SpanInputCheck.PropWidth)

        ' If a file lacks this section, errors here reach ErrHandler with SpnNo in range. That
        ' branch sets PosReoDuctility to "Normal" wherever PosReoArea is positive.
        For SpnNo = 1 To SpanInputCheck.NoofSpans


            Input(ExistProject, SpanInputCheck.PosReoDuctility(SpnNo))

        Next SpnNo

        Input(ExistProject, SpanInputCheck.FlexCrackControl)
        Input(ExistProject, SpanInputCheck.DuctileMesh)
        Input(ExistProject, SpanInputCheck.Standard)
        Input(ExistProject, SpanInputCheck.Coating)
        Input(ExistProject, SpanInputCheck.ShrinkReoFire)
        Input(ExistProject, SpanInputCheck.ShrinkReoRedist)
        Input(ExistProject, SpanInputCheck.FrameType)
        Input(ExistProject, SpanInputCheck.IntEndContinuity)
        Input(ExistProject, SpanInputCheck.StackdMatPos)

        Input(ExistProject, PointLoadExists)
        Input(ExistProject, NoofPointloads)

        For Loadno = 1 To NoofPointloads
            Input(ExistProject, PointLoadValue(Loadno))
            Input(ExistProject, xcoordinate(Loadno))
            Input(ExistProject, LoadClass(Loadno))
            Input(ExistProject, StartPoint(Loadno))
            Input(ExistProject, EndPoint(Loadno))
            Input(ExistProject, LoadWidth(Loadno))
            Input(ExistProject, LoadLength(Loadno))
            Input(ExistProject, LoadArea(Loadno))
            Input(ExistProject, PointLoad(Loadno))
            Input(ExistProject, LineLoad(Loadno))
            Input(ExistProject, MovingLoad(Loadno))
            Input(ExistProject, StaticLoad(Loadno))
            Input(ExistProject, MovLdAnalPos(Loadno))
            Input(ExistProject, Wheel(Loadno))
            Input(ExistProject, WheelWidth(Loadno))
            Input(ExistProject, WheelLength(Loadno))
            Input(ExistProject, LineLoadWidth(Loadno))
            Input(ExistProject, Linearea(Loadno))

        Next Loadno
        ' The flag decides whether the block section is read.
        Input(ExistProject, SpanInputCheck.MoveProps) 'changed 19.8.15
        ' Captured straight after the read, so it can be put back before the file closes and again
        ' after ReturnSpanInput.
        TempMoveProps = MoveProps
        TempNoofBlocks = 0
        If MoveProps = True Then
            Input(ExistProject, SpanInputCheck.NoofBlocks)
            TempNoofBlocks = NoofBlocks
            For SpnNo = 1 To SpanInputCheck.NoofSpans
                Input(ExistProject, SpanInputCheck.BearingLHS(SpnNo))
                Input(ExistProject, SpanInputCheck.BearingRHS(SpnNo))
                Input(ExistProject, SpanInputCheck.FmwkEffSpan(SpnNo))

                Input(ExistProject, FormworkCalculations.NoofProps(SpnNo))
                Input(ExistProject, FormworkCalculations.NoofEdgeProps(SpnNo))
                Input(ExistProject, SpanInputCheck.IntEndSup(SpnNo))
                If SpnNo = SpanInputCheck.NoofSpans Then Input(ExistProject, SpanInputCheck.IntEndSup(SpnNo + 1))

            Next SpnNo
            ' Loadno is reused as a block index, as in the save.
            For Loadno = 1 To NoofBlocks
                Input(ExistProject, SpanInputCheck.SpansInBlock(Loadno))

                For SpnNo = 1 To SpanInputCheck.SpansInBlock(Loadno)
                    Input(ExistProject, SpanInputCheck.BlockSpan(Loadno, SpnNo))
                    Input(ExistProject, SpanInputCheck.BlockSlabDepth(Loadno, SpnNo))

                    Input(ExistProject, SpanInputCheck.BlockBearing(Loadno, SpnNo))
                    Input(ExistProject, SpanInputCheck.BlockSupportWidth(Loadno, SpnNo))
                    Input(ExistProject, SpanInputCheck.BlockSupIntEndCont(Loadno, SpnNo))
                    Input(ExistProject, SpanInputCheck.OriginalSpanNo(Loadno, SpnNo))
                    If SpnNo = SpanInputCheck.SpansInBlock(Loadno) Then
                        Input(ExistProject, SpanInputCheck.BlockBearing(Loadno, SpnNo + 1))
                        Input(ExistProject, SpanInputCheck.BlockSupportWidth(Loadno, SpnNo + 1))
                        Input(ExistProject, SpanInputCheck.BlockSupIntEndCont(Loadno, SpnNo + 1))
                    End If
                Next SpnNo
            Next Loadno
        End If
        ' TDRAchecked turns True once the first span's pair has been read.
        For SpnNo = 1 To SpanInputCheck.NoofSpans
            Input(ExistProject, SpanInputCheck.TopDefReoArea(SpnNo))
            Input(ExistProject, SpanInputCheck.TopDefReoCentre(SpnNo))
            If SpnNo = 1 Then TDRAchecked = True
        Next SpnNo

        Input(ExistProject, SpanInputCheck.ThisLocation)

        ' These three tests look at values already in memory, not at anything in the file, to
        ' decide whether the trailing fields are read.
        If SpanInputCheck.ChosenMeshSize IsNot Nothing = True Then
            Input(ExistProject, SpanInputCheck.ChosenMeshSize)
        Else
            SpanInputCheck.ChosenMeshSize = ""

        End If
        If Not SpanInputCheck.SpanMeshSize(10) Is Nothing Then

            For MeshNo As Integer = 1 To SpanInputCheck.NoofSpans
                Input(ExistProject, SpanInputCheck.SpanMeshSize(MeshNo))
            Next
        End If

        If SpanInputCheck.ReoQuickChoice <> "" Then
            Input(ExistProject, SpanInputCheck.ReoQuickChoice)
        Else
            SpanInputCheck.ReoQuickChoice = False
        End If
        '   Renaming Exposure classes to keep changes in this update consistent. Can be removed in time

        If SpanInputCheck.Exposure = "Internal" Then
            SpanInputCheck.Exposure = "Interior"
        End If

        ' Temporary code to set PointLoadExists, NoofPointLoads before moving forward. will come from the form in all instances in time. 1.8.18'
        If CompositeCalculations.NoofPointloads > 0 Then CompositeCalculations.PointLoadExists = True

        '*****************Following code to Readjust values for PropFrameWidth and WetConcRes after alteration 01.08.07 *************************
        If SpanInputCheck.PropFrameWidth = 5 Then
            ' The reverse of SaveProject's mapping: 5 gives WetConcRes 1 and 6 gives 0.
            SpanInputCheck.WetConcRes = 1
        End If
        If SpanInputCheck.PropFrameWidth = 6 Then
            SpanInputCheck.WetConcRes = 0
        End If
        SpanInputCheck.MoveProps = TempMoveProps

' Reached both by falling through and by Resume CloseProject from ErrHandler, so everything below
' runs even after a partial read.
CloseProject:
        FileClose(ExistProject)

        ' The same defaults SaveProject applies before writing.
        If SpanInputCheck.DesignStandard = "" Then
            SpanInputCheck.DesignStandard = "AS"
        End If
        If SpanInputCheck.Standard = "" Then
            SpanInputCheck.Standard = "Amended"
        End If

        ' Marks the loaded project as not saved; SaveProject sets this to 1.
        SpanInputCheck.ProjectSaved = 0

        '''''''''''' THIS SECTION IS TEMPORARY TO AMEND FILES AFTER THE RN AMENDING OF AS3600!
        If SpanInputCheck.DesignStandard = "AS" And SpanInputCheck.Standard = "Amended" And (SpanInputCheck.CompDesMtd = "" Or SpanInputCheck.CompDesMtd = "Single" Or SpanInputCheck.CompDesMtd = "Continuous") Then
            ' Under AS with Amended, an empty, Single or Continuous design method becomes
            ' Restrained; any other value is kept.
            SpanInputCheck.CompDesMtd = "Restrained"
        End If
        '''''''''''''''''''' END OF TEMPORARY SECTION

        SpanInputCheck.ReturnSpanInput()
        ' Re-applied after ReturnSpanInput, so the block layout from the file is what remains.
        ' TempNoofBlocks stays 0 unless the block section was read.
        SpanInputCheck.MoveProps = TempMoveProps
        SpanInputCheck.NoofBlocks = TempNoofBlocks
        If SpanInputCheck.MoveProps = True Then
            ' Each block read from the file is marked with DesignOK 1.
            For n As Integer = 1 To SpanInputCheck.NoofBlocks
                FormworkCalculations.DesignOK(n) = 1
            Next
        End If

        Exit Sub

' Resume Next carries on with the statement after the one that failed, so each missing field is
' skipped and later ones are still tried. Resume CloseProject stops reading but still runs the
' close-down steps.
ErrHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        ' Runs on every handled error until the first TopDefReo pair has been read. A file without
        ' that section therefore leaves zeros instead of whatever the arrays held.
        If Not TDRAchecked Then
            For SpnNo = 1 To SpanInputCheck.NoofSpans
                SpanInputCheck.TopDefReoArea(SpnNo) = 0
                SpanInputCheck.TopDefReoCentre(SpnNo) = 0
            Next SpnNo
        End If
        ' An error before the PropWidth field is reported and reading stops there.
        If Not PropWidthReached Then
            SpanInputCheck.msg = MsgBox("The project file could not be read. Check filename, extension and path before retrying", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            ' Set so that an error after CloseProject cannot come back here and loop.
            PropWidthReached = True
            ' Jumps to CloseProject, so the defaults and ReturnSpanInput still run on the fields
            ' read so far.
            Resume CloseProject
        End If
        ' From PropWidth onwards, while it is still 0, every error ends here. MoveProps is set False
        ' and reading carries on with the next statement. When ProvProp is 1, the width is set to
        ' 50 instead, and later errors fall through to the checks below.
        If SpanInputCheck.PropWidth = 0 Then
            If SpanInputCheck.ProvProp = 1 Then SpanInputCheck.PropWidth = 50
            MoveProps = False
            Resume Next
        End If
        ' SpnNo keeps the value of the last loop that used it. Inside a per-span loop it is
        ' between 1 and NoofSpans; once a loop completes it is NoofSpans+1, so with 2 spans it is
        ' 3 and errors in the single fields go to the Else branch. An in-range error where
        ' PosReoDuctility is already set matches neither branch and falls through to Resume
        ' CloseProject, which ends the read.
        If SpnNo >= 1 And SpnNo <= SpanInputCheck.NoofSpans Then
            If SpanInputCheck.PosReoDuctility(SpnNo) = "" Then
                If SpanInputCheck.PosReoArea(SpnNo) > 0 Then SpanInputCheck.PosReoDuctility(SpnNo) = "Normal"
                Resume Next
            End If
        Else
            ' Each test below picks the first field in this list that still holds its empty value,
            ' sets its default and resumes, so the field filled need not be the one whose read
            ' failed. For example, if ShrinkReoFire fails while FrameType is still "", the two
            ' ShrinkReo tests do not apply and FrameType becomes "Other". For BS designs the first
            ' two tests never match.
            If SpanInputCheck.FlexCrackControl = 0 _
                And SpanInputCheck.DesignStandard = "AS" Then
                SpanInputCheck.FlexCrackControl = 2
                Resume Next

            End If
            If SpanInputCheck.DuctileMesh = "" _
                And SpanInputCheck.DesignStandard = "AS" Then
                SpanInputCheck.DuctileMesh = "Low"
                Resume Next

            End If
            If SpanInputCheck.Standard = "" Then
                If SpanInputCheck.DesignStandard = "AS" Then
                    SpanInputCheck.Standard = "Amended"
                Else
                    If SpanInputCheck.DesignStandard = "BS" Then SpanInputCheck.Standard = "Other"

                End If

                Resume Next

            End If
            If SpanInputCheck.Coating = 0 Then
                SpanInputCheck.Coating = 2
                Resume Next

            End If
            If SpanInputCheck.ShrinkReoFire = 0 And SpanInputCheck.FrameType <> "" And SpanInputCheck.StackdMatPos <> 0 Then
                ' The value is left at 0 here; the branch only resumes reading.
                SpanInputCheck.ShrinkReoFire = 0
                Resume Next

            End If
            If SpanInputCheck.ShrinkReoRedist = 0 And SpanInputCheck.FrameType <> "" And SpanInputCheck.StackdMatPos <> 0 Then
                SpanInputCheck.ShrinkReoRedist = 0
                Resume Next

            End If
            If SpanInputCheck.FrameType = "" Then
                SpanInputCheck.FrameType = "Other"
                Resume Next

            End If
            If SpanInputCheck.StackdMatPos = 0 Then
                SpanInputCheck.StackdMatPos = 1
                Resume Next

            End If
            If SpanInputCheck.IntEndContinuity = 0 Then
                SpanInputCheck.IntEndContinuity = 0
                Resume Next

            End If

            ' Reached when no default applies; the message is shown and reading stops.
            SpanInputCheck.msg = MsgBox("File not found. Check filename, extension and path before retrying", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
        End If

        ' Also reached from the in-range SpnNo branch when PosReoDuctility was already set.
        Resume CloseProject


    End Sub

End Module
