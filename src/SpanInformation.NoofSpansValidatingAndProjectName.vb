' When the span-count box is validated, the rows for spans 2 to 10 are hidden, then the rows for
' the entered count are shown and filled with defaults taken from span 1 or the previous support,
' and deck-end and overhang values are written to SpanInputCheck. If the count went down, data for
' the removed spans is cleared, and loads reaching past the new total length are removed from
' CompositeCalculations by shifting its parallel arrays down. A redraw through
' SpanInputCheck.DrawInput follows only when the validity and no-change flags all hold. The
' project-name handlers copy the name into SpanInputCheck, turn Enter into Tab, and refuse an
' empty name once a span count exists.
Option Strict Off
Option Explicit On

Partial Public Class SpanInformation
	Inherits System.Windows.Forms.Form
    Private FormFlag As Boolean

    ''' <summary>
    ''' Cancel is copied from the event args and written back at EventExitSub on every path,
    ''' including the error path, so setting it to True keeps focus in the box.
    ''' </summary>
    Private Sub txtNoofSpans_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNoofSpans.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' A runtime error anywhere below, such as CDbl on non-numeric text, jumps to the handler,
        ' which reports the error and saves the project.
        On Error GoTo UserClickedCancel
        ' Remove point/line loads if beyond the new length of the slab
        Dim LoadPos(0 To 10) As Short
        ' LoadPos holds the 1-based indexes of loads flagged for deletion, and LoadIT is the next
        ' free slot, so LoadIT - 1 is the number flagged.
        Dim LoadIT As Short
#If COMWEB = 0 Then
        ' Point starts at 0 and later holds the total length of the spans that remain after the
        ' count is reduced.
        Dim Point As Single
        ' Empty text skips all span handling and leaves Cancel unchanged, but the redraw check
        ' below still runs.
        If Len(txtNoofSpans.Text) > 0 Then
            ConfigureToolbar(False)
            lblCantilever.Visible = True
            lblIsCantilever(1).Visible = True
            ' The accepted range is 1 to 10 inclusive, for example "0" or "11" falls to the Else
            ' branch and is rejected.
            If CDbl(txtNoofSpans.Text) <= 10 And CDbl(txtNoofSpans.Text) > 0 Then
                ' OldNoofSpans must be captured here, before NoofSpans is overwritten further
                ' down, because both the overhang carry-over and the shrink clean-up compare
                ' against it.
                If SpanInputCheck.NoofSpans > 0 Then
                    OldNoofSpans = SpanInputCheck.NoofSpans
                    If OldNoofSpans <> CShort(txtNoofSpans.Text) Then SpanInputCheck.SpanInputChanged = True
                Else
                    If SpanInputCheck.NoofSpans = 0 Then SpanInputCheck.SpanInputChanged = True
                End If
                If SpanInputCheck.SpanInputChanged And OldNoofSpans < CShort(txtNoofSpans.Text) Then
                End If
                ' The rows are rebuilt only on form start or when a count was already stored; a
                ' first entry outside form start changes nothing on screen.
                If FormStart = 1 Or SpanInputCheck.NoofSpans > 0 Then
                    'Clear the span information
                    For n = 2 To 10
                        ' Support labels and width boxes are indexed span + 1 for the right
                        ' support, so row 2 and support 2 stay visible with span 1.
                        LblSpanNo(n).Visible = False
                        lblSupportNo(n + 1).Visible = False

                        txtSpanLength(n).Visible = False

                        txtSlabDepth(n).Visible = False
                        If n > 2 Then txtSupportWidth(n).Visible = False
                        If SpanInputCheck.BandBeam = 1 Then
                            If n > 2 Then txtBandBeamDepth(n).Visible = False
                        End If
                        lblIsCantilever(n).Visible = False
                        txtRHSDeckEnd(n).Visible = False
                        txtLHSDeckOverhang(n).Visible = False
                        txtRHSDeckOverhang(n).Visible = False
                    Next n
                    ' Support 11 is the right support of span 10 and is not reached by the loop
                    ' above.
                    txtSupportWidth(11).Visible = False
                    If SpanInputCheck.BandBeam = 1 Then txtBandBeamDepth(11).Visible = False

                    ' Changing the count switches MoveProps off and zeroes NoofBlocks.
                    If SpanInputCheck.MoveProps = True Then
                        If CDbl(txtNoofSpans.Text) <> SpanInputCheck.NoofSpans Then
                            SpanInputCheck.MoveProps = False
                            If SpanInputCheck.MoveProps = False Then SpanInputCheck.NoofBlocks = 0
                        End If
                    End If
                    SpanInputCheck.NoofSpans = CShort(txtNoofSpans.Text)
                    ' A single span has no interior supports, so the continuity and extra settings
                    ' tied to them are reset.
                    If SpanInputCheck.NoofSpans = 1 Then SpanInputCheck.HPPlusExtra = 0
                    If SpanInputCheck.NoofSpans = 1 Then SpanInputCheck.IntEndContinuity = 0
                    If SpanInputCheck.NoofSpans = 1 Then SpanInputCheck.IntEndSup(2) = 0
                    ' The BS "Beams" standard needs more than one span, so a single span falls
                    ' back to "Other" after telling the user.
                    If SpanInputCheck.DesignStandard = "BS" And SpanInputCheck.Standard = "Beams" Then
                        If SpanInputCheck.NoofSpans = 1 Then
                            SpanInputCheck.msg = MsgBox("The number of spans must be more than one in order to design using test results. The 'Other' option will be chosen instead of 'Beams with studs'.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            SpanInputCheck.Standard = "Other"
                        End If
                    End If

                    'Production of form for user to enter data.
                    For n = 2 To SpanInputCheck.NoofSpans
                        LblSpanNo(n).Visible = True
                        lblSupportNo(n + 1).Visible = True
                        txtSpanLength(n).Visible = True
                        If SpanInputCheck.SpanLength(n) = 0 Then
                            txtSpanLength(n).Text = txtSpanLength(1).Text
                            SpanInputCheck.SpanLength(n) = SpanInputCheck.SpanLength(1)
                        End If
                        txtSlabDepth(n).Visible = True
                        If SpanInputCheck.SlabDepth(n) = 0 Then
                            txtSlabDepth(n).Text = txtSlabDepth(1).Text
                            SpanInputCheck.SlabDepth(n) = SpanInputCheck.SlabDepth(1)
                        End If
                        txtSupportWidth(n).Visible = True
                        ' Only the last span also shows its right support, at index NoofSpans + 1.
                        If n = SpanInputCheck.NoofSpans Then txtSupportWidth(n + 1).Visible = True
                        If SpanInputCheck.BandBeam = 1 Then
                            txtBandBeamDepth(n).Visible = True
                            If SpanInputCheck.BandBeamDepth(n) = 0 Then
                                txtBandBeamDepth(n).Text = txtBandBeamDepth(1).Text
                                SpanInputCheck.BandBeamDepth(n) = SpanInputCheck.BandBeamDepth(1)
                            End If
                            If n = SpanInputCheck.NoofSpans Then
                                txtBandBeamDepth(n + 1).Visible = True
                                If SpanInputCheck.BandBeamDepth(n + 1) = 0 Then
                                    txtBandBeamDepth(n + 1).Text = txtBandBeamDepth(1).Text
                                    SpanInputCheck.BandBeamDepth(n + 1) = SpanInputCheck.BandBeamDepth(1)
                                End If
                            End If
                        End If
                        ' Support widths default from the support to the left, not from support 1,
                        ' so a chain of empty supports all take the nearest earlier value.
                        If SpanInputCheck.SupportWidth(n) = 0 Then
                            txtSupportWidth(n).Text = txtSupportWidth(n - 1).Text
                            SpanInputCheck.SupportWidth(n) = SpanInputCheck.SupportWidth(n - 1)
                        End If
                        ' The right-most support is filled only when its box is empty, so a typed
                        ' value survives a change in span count.
                        If n = SpanInputCheck.NoofSpans And txtSupportWidth(n + 1).Text = "" Then
                            txtSupportWidth(n + 1).Text = txtSupportWidth(n).Text
                            SpanInputCheck.SupportWidth(n + 1) = SpanInputCheck.SupportWidth(n)
                        End If
                        lblIsCantilever(n).Visible = True
                        txtRHSDeckEnd(n).Visible = True
                        ' On form start the last span's right end is "YES"; for other spans the
                        ' box text decides, with band beams forcing "YES".
                        If n = SpanInputCheck.NoofSpans And FormStart = 1 Then
                            txtRHSDeckEnd(n).Text = "YES"
                        Else
                            If FormStart = 1 And txtRHSDeckEnd(n).Text = "" Then
                                If SpanInputCheck.BandBeam = False Then txtRHSDeckEnd(n).Text = "No" Else txtRHSDeckEnd(n).Text = "YES"
                            Else
                                If txtRHSDeckEnd(n).Text = "" And n < SpanInputCheck.NoofSpans And SpanInputCheck.BandBeam = False Then txtRHSDeckEnd(n).Text = "No"
                                If n = SpanInputCheck.NoofSpans Then txtRHSDeckEnd(n).Text = "YES"
                                If SpanInputCheck.BandBeam = 1 Then txtRHSDeckEnd(n).Text = "YES"
                            End If
                        End If

                        'The next lines are needed for the case where a design has been saved when it just had one span. The one span design has value
                        'HPPlusExtra = 1 which makes the LHS deck end Yes. Subsequently the user adds a span and HPPlusExtra becomes 0 but the screen display is that the LHS end
                        'deck overhang is 'Yes"
                        txtRHSDeckEnd(0).Text = "YES"
                        SpanInputCheck.RHSDeckEnd(0) = 1

                        ' The stored RHSDeckEnd flag for spans 2 onward is written only on form
                        ' start; otherwise the stored flags keep their earlier values while the
                        ' text boxes may change.
                        If n = SpanInputCheck.NoofSpans And FormStart = 1 Then
                            SpanInputCheck.RHSDeckEnd(n) = 1
                        Else
                            If FormStart = 1 Then
                                If SpanInputCheck.BandBeam = False And (txtRHSDeckEnd(n).Text = "No" Or txtRHSDeckEnd(n).Text = "") Then
                                    SpanInputCheck.RHSDeckEnd(n) = 0
                                Else
                                    SpanInputCheck.RHSDeckEnd(n) = 1
                                End If
                            End If
                        End If

                        ' Only the last span's right overhang box is shown here; the loop below
                        ' shows others whose end text is "YES".
                        If n = SpanInputCheck.NoofSpans Then txtRHSDeckOverhang(n).Visible = True
                    Next n
                    ' Span 1 is handled apart because the loop above starts at span 2.
                    If SpanInputCheck.NoofSpans = 1 Then
                        txtRHSDeckEnd(1).Text = "Yes"
                    Else
                        If FormStart = 1 Then
                            If SpanInputCheck.BandBeam = False Then txtRHSDeckEnd(1).Text = "No" Else txtRHSDeckEnd(1).Text = "YES"
                        End If
                    End If

                    'The next lines are needed for the case where a design has been saved when it just had one span. The one span design has value
                    'HPPlusExtra = 1 which makes the LHS deck end Yes. Subsequently the user adds a span and HPPlusExtra becomes 0 but the screen display is that the LHS end
                    'deck overhang is 'Yes"
                    SpanInputCheck.RHSDeckEnd(0) = 1

                    ' As in the loop, the stored flag for span 1 is only recalculated on form
                    ' start, except for a single span where it is always 1.
                    If SpanInputCheck.NoofSpans = 1 Then
                        SpanInputCheck.RHSDeckEnd(1) = 1
                    Else
                        If FormStart = 1 Then
                            If SpanInputCheck.BandBeam = False And (txtRHSDeckEnd(1).Text = "No" Or txtRHSDeckEnd(1).Text = "") Then
                                SpanInputCheck.RHSDeckEnd(1) = 0
                            Else
                                SpanInputCheck.RHSDeckEnd(1) = 1
                            End If
                        End If
                    End If
                    ' This single-line If shows span 1's overhang and marks end 0 "YES" for one
                    ' span; otherwise, on form start, it hides span 1's overhang when its stored
                    ' value is zero.
                    If SpanInputCheck.NoofSpans = 1 Then txtRHSDeckOverhang(1).Visible = True : txtRHSDeckEnd(0).Text = "YES" Else If FormStart = 1 Then If SpanInputCheck.RHSDeckOverhang(1) = 0 Then txtRHSDeckOverhang(1).Visible = False
                    ' Each span whose right end text is exactly "YES" gets its right overhang box
                    ' shown, and the next span's left overhang box too.
                    For n = 1 To SpanInputCheck.NoofSpans
                        If txtRHSDeckEnd(n).Text = "YES" Then
                            txtRHSDeckOverhang(n).Visible = True

                            If OldNoofSpans > 0 Then
                                ' check if RHSDeckOverhang is smaller than half the RHS support width on the old span (RHSDeckOverhang might be same as
                                ' LHSDeckOverhang in case of spans > 1)

                                txtRHSDeckEnd(SpanInputCheck.NoofSpans).Text = "YES"

                                ' The old last span's overhang is kept if it is under half the new
                                ' right support width; for example with support 200, an old
                                ' overhang of 80 is kept, while 150 is replaced by -(100 - 25) =
                                ' -75.
                                If Math.Abs(SpanInputCheck.RHSDeckOverhang(OldNoofSpans)) < SpanInputCheck.SupportWidth(SpanInputCheck.NoofSpans + 1) / 2 Then
                                    ' In case old Rhs deck overhang is smaler than half of the slab, keep it for the new layout as well
                                    txtRHSDeckOverhang(SpanInputCheck.NoofSpans).Text = txtRHSDeckOverhang(OldNoofSpans).Text
                                Else
                                    ' If the old Rhs deck overhang is larger than half of the slab, keep it for the new slab that is half supp + 25mm
                                    txtRHSDeckOverhang(SpanInputCheck.NoofSpans).Text = -(SpanInputCheck.SupportWidth(SpanInputCheck.NoofSpans + 1) / 2 - 25)
                                End If
                            End If

                            If n + 1 <= SpanInputCheck.NoofSpans Then txtLHSDeckOverhang(n + 1).Visible = True
                            ' For band beams a zero left overhang on spans after the first takes
                            ' the previous span's value if it is under half the support width,
                            ' otherwise half the support less 25.
                            If SpanInputCheck.BandBeam = 1 Then
                                'In the case of a band design, set the default LH deck overhang on a band to half the width of support on the LHS
                                If SpanInputCheck.LHSDeckOverhang(n) = 0 Then
                                    If n > 1 Then ' remove,  option di not allow product design at first support
                                        'The default LHS overhang for spans > 1 is the same as the previous LHS overhang on spans > 1, otherwise
                                        ' set it to half the LHS support width
                                        If Math.Abs(SpanInputCheck.LHSDeckOverhang(n - 1)) < SpanInputCheck.SupportWidth(n) / 2 Then
                                            ' With support width 300, a previous overhang of -100
                                            ' is kept because 100 < 150, while -200 would give
                                            ' -(150 - 25) = -125.
                                            SpanInputCheck.LHSDeckOverhang(n) = SpanInputCheck.LHSDeckOverhang(n - 1)
                                        Else
                                            ' Check if the block width is sufficient to accomodate half support plus 25mm of the LHS deck overhang.
                                            SpanInputCheck.LHSDeckOverhang(n) = -(SpanInputCheck.SupportWidth(n) / 2 - 25)
                                        End If

                                        txtLHSDeckOverhang(n).Text = SpanInputCheck.LHSDeckOverhang(n)
                                    End If
                                End If

                                If SpanInputCheck.RHSDeckOverhang(n) = 0 Then
                                    ' Right overhang defaults are set only for interior spans,
                                    ' neither the first nor the last, using the support on the
                                    ' span's right at index n + 1.
                                    If n < SpanInputCheck.NoofSpans And n > 1 Then ' remove,  option di not allow product design at first support
                                        'The default RHS overhang for spans > 1 is the same as the previous RHS overhang on spans > 1, otherwise
                                        ' set it to half the RHS support width
                                        If Math.Abs(SpanInputCheck.RHSDeckOverhang(n - 1)) < SpanInputCheck.SupportWidth(n + 1) / 2 Then
                                            SpanInputCheck.RHSDeckOverhang(n) = SpanInputCheck.RHSDeckOverhang(n - 1)
                                        Else
                                            ' Check if the block width is sufficient to accomodate half support plus 25mm of the RHS deck overhang.
                                            SpanInputCheck.RHSDeckOverhang(n) = -(SpanInputCheck.SupportWidth(n + 1) / 2 - 25)
                                        End If

                                        ' The numeric value is put into the text box by implicit
                                        ' conversion, which Option Strict Off allows.
                                        txtRHSDeckOverhang(n).Text = SpanInputCheck.RHSDeckOverhang(n)
                                    End If
                                End If

                            End If
                        End If
                    Next n

                    ' The clean-up below runs only when the count went down from an earlier stored
                    ' value.
                    If OldNoofSpans > 0 Then
                        If OldNoofSpans > SpanInputCheck.NoofSpans Then
                            ' Stored values and text for each removed span and its right support
                            ' are blanked so they do not come back as defaults if spans are added
                            ' again.
                            For n = SpanInputCheck.NoofSpans + 1 To OldNoofSpans
                                SpanInputCheck.SpanLength(n) = 0
                                txtSpanLength(n).Text = ""
                                SpanInputCheck.SlabDepth(n) = 0
                                txtSlabDepth(n).Text = ""
                                SpanInputCheck.SupportWidth(n + 1) = 0
                                txtSupportWidth(n + 1).Text = ""
                                SpanInputCheck.BandBeamDepth(n + 1) = 0
                                txtBandBeamDepth(n + 1).Text = ""
                                SpanInputCheck.RHSDeckEnd(n) = 0
                                txtRHSDeckEnd(n).Text = ""
                                SpanInputCheck.LHSDeckOverhang(n) = 0
                                txtLHSDeckOverhang(n).Text = ""
                                SpanInputCheck.RHSDeckOverhang(n) = 0
                                txtRHSDeckOverhang(n).Text = ""
                            Next n
                            'Issue warning messages and restart if there is an overlap of point/line load with the new RHS support.
                            LoadIT = 1
                            ' Point sums the remaining span lengths, for example 4000 + 5000 +
                            ' 3000 gives 12000.
                            For n = 1 To SpanInputCheck.NoofSpans
                                Point = Point + SpanInputCheck.SpanLength(n)
                            Next n

                            ' Each load is tested in index order against Point, so LoadPos fills
                            ' in ascending order, which the deletion step relies on.
                            If CompositeCalculations.NoofPointloads > 0 Then
                                'Check each point load
                                For Ln = 1 To CompositeCalculations.NoofPointloads
                                    'Moving loads are checked as well
                                    'Is the point load beyond the RHS support?

                                    If CompositeCalculations.MovingLoad(Ln) = False Then
                                        ' A static load is flagged when its centre plus half its
                                        ' width passes the end, for example x = 11950 and width
                                        ' 200 give 12050 > 12000.
                                        If CompositeCalculations.xcoordinate(Ln) + CompositeCalculations.LoadWidth(Ln) / 2 > Point Then

                                            MsgBox("Point/Line load no " & Ln & " will be deleted")
                                            LoadPos(LoadIT) = Ln
                                            LoadIT = LoadIT + 1

                                        End If
                                    Else
                                        ' A moving load is flagged when either its start or end
                                        ' position plus half its width passes the end.
                                        If CompositeCalculations.Wheel(Ln) = False Then
                                            If CompositeCalculations.StartPoint(Ln) + CompositeCalculations.LoadWidth(Ln) / 2 > Point Or CompositeCalculations.EndPoint(Ln) + CompositeCalculations.LoadWidth(Ln) / 2 > Point Then

                                                MsgBox("Moving load " & Ln & " will be deleted")
                                                LoadPos(LoadIT) = Ln
                                                LoadIT = LoadIT + 1

                                            End If
                                        Else
                                            ' A wheel load is tested at both start and end against
                                            ' half the wheel width and half the wheel length, and
                                            ' any one of the four overrunning flags it.
                                            If CompositeCalculations.StartPoint(Ln) + CompositeCalculations.WheelWidth(Ln) / 2 > Point Or CompositeCalculations.StartPoint(Ln) + CompositeCalculations.WheelLength(Ln) / 2 > Point Or CompositeCalculations.EndPoint(Ln) + CompositeCalculations.WheelWidth(Ln) / 2 > Point Or CompositeCalculations.EndPoint(Ln) + CompositeCalculations.WheelLength(Ln) / 2 > Point Then

                                                MsgBox("Wheel load " & Ln & " will be deleted")
                                                LoadPos(LoadIT) = Ln
                                                LoadIT = LoadIT + 1

                                            End If
                                        End If
                                    End If

                                Next Ln
                                'Delete the flagged loads
                                If LoadIT > 1 Then
                                    ' Each deletion shifts every later load down by one, so the
                                    ' n-th flagged load now sits at LoadPos(n) - (n - 1); for
                                    ' flagged loads 3 and 5, load 3 is removed first and load 5 is
                                    ' then found at 4.
                                    For n = 1 To LoadIT - 1
                                        For Ln = LoadPos(n) - (n - 1) To CompositeCalculations.NoofPointloads
                                            ' All parallel load arrays must be shifted together,
                                            ' or the entries for one load would end up spread over
                                            ' different indexes.
                                            CompositeCalculations.PointLoad(Ln) = CompositeCalculations.PointLoad(Ln + 1)
                                            CompositeCalculations.LineLoad(Ln) = CompositeCalculations.LineLoad(Ln + 1)
                                            'Moving loads
                                            CompositeCalculations.MovingLoad(Ln) = CompositeCalculations.MovingLoad(Ln + 1)
                                            CompositeCalculations.Wheel(Ln) = CompositeCalculations.Wheel(Ln + 1)

                                            CompositeCalculations.PointLoadValue(Ln) = CompositeCalculations.PointLoadValue(Ln + 1)
                                            CompositeCalculations.xcoordinate(Ln) = CompositeCalculations.xcoordinate(Ln + 1)
                                            CompositeCalculations.LoadWidth(Ln) = CompositeCalculations.LoadWidth(Ln + 1)
                                            CompositeCalculations.LoadLength(Ln) = CompositeCalculations.LoadLength(Ln + 1)
                                            CompositeCalculations.LineLoadWidth(Ln) = CompositeCalculations.LineLoadWidth(Ln + 1)
                                            'Moving loads
                                            CompositeCalculations.StartPoint(Ln) = CompositeCalculations.StartPoint(Ln + 1)
                                            CompositeCalculations.EndPoint(Ln) = CompositeCalculations.EndPoint(Ln + 1)
                                            CompositeCalculations.WheelWidth(Ln) = CompositeCalculations.WheelWidth(Ln + 1)
                                            CompositeCalculations.WheelLength(Ln) = CompositeCalculations.WheelLength(Ln + 1)
                                            'Load Class
                                            CompositeCalculations.LoadClass(Ln) = CompositeCalculations.LoadClass(Ln + 1)
                                            'Moving load analysis position
                                            CompositeCalculations.MovLdAnalPos(Ln) = CompositeCalculations.MovLdAnalPos(Ln + 1)
                                        Next Ln
                                        ' The count drops once per deleted load, and
                                        ' PointLoadExists is cleared when none are left.
                                        CompositeCalculations.NoofPointloads -= 1
                                        If CompositeCalculations.NoofPointloads = 0 Then CompositeCalculations.PointLoadExists = False
                                    Next n
                                End If
                            End If

                        End If
                    End If
                End If
            Else
                ' An out-of-range count is rejected, the box is cleared and Cancel keeps focus in
                ' it.
                SpanInputCheck.msg = MsgBox("Number of spans must be between 1 and 10", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtNoofSpans.Text = ""
                Cancel = True
            End If
        End If
#End If
        ' The redraw needs both overhang checks valid and no pending length, depth or width
        ' change, and the band-beam depth flag is checked only when that box is visible.
        If LHSValid = True And RHSValid = True And NoSpanLengthChange = 1 And NoSlabDepthChange = 1 And NoSupportWidthChange = 1 Then

            If txtBandBeamDepth(1).Visible = True Then
                If NoBandBeamDepthChange = 1 Then SpanInputCheck.DrawInput()
            Else
                SpanInputCheck.DrawInput()
            End If
        End If
        ' The normal path skips the error handler.
        GoTo EventExitSub
UserClickedCancel:
        ' When the error text equals the cancel message nothing is shown; any other error is
        ' reported and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            FileManagement.SaveProject()
        End If
EventExitSub:
        ' Writing Cancel back here makes a rejected count keep focus in the box.
        eventArgs.Cancel = Cancel
    End Sub

    Public Sub EnableFormworkCompositeMode()
    End Sub
    ''' <summary>
    ''' The project name is copied on every keystroke, so SpanInputCheck always holds the current
    ''' text.
    ''' </summary>
    Private Sub txtProjectName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtProjectName.TextChanged
        SpanInputCheck.ProjectName = txtProjectName.Text
    End Sub
    Private Sub txtProjectName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtProjectName.KeyPress
        ' Enter (13) is turned into a Tab so focus moves to the next control, and setting KeyAscii
        ' to 0 marks the key handled so no character is inserted.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
#If COMWEB = 0 Then
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
#End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' An empty project name is refused only once a span count has been entered, and Cancel then
    ''' keeps focus in the name box.
    ''' </summary>
    Private Sub txtProjectName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtProjectName.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo UserClickedCancel
        If txtProjectName.Text = "" And txtNoofSpans.Text <> "" Then
            SpanInputCheck.msg = MsgBox("Please enter a project name", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            Cancel = True
            GoTo EventExitSub
        End If
        GoTo EventExitSub
UserClickedCancel:
        ' Errors are handled the same way as in the span-count handler: the cancel message is
        ' ignored and anything else is reported before the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
        Else
            MsgBox(ErrorToString(Err.Number), MsgBoxStyle.OkOnly)
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.", MsgBoxStyle.OkOnly)
            FileManagement.SaveProject()
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
End Class
