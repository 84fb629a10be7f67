' The reinforcement screen and the point/line/wheel load screen, opened as the
' composite screen opens them for a typed-in 2-span AS project (3000 mm spans, 150 mm slab), and
' the checks they rest on (CheckReoInput, CheckPointLoadInput, the field handlers).
Public Class ReoPointLoadTests

    ''' <summary>
    ''' PrintingTests calls this method and OpenReo through reflection by their names, with no
    ''' arguments, so renaming either one or giving it parameters breaks that test only when it
    ''' runs. The globals are set after SpanInputCheck.NewProject resets the project.
    ''' </summary>
    Private Shared Sub NewProject()
        SpanInputCheck.NewProject()
        ProjectName = "Two spans" : NoofSpans = 2 : DesignStandard = "AS" : Standard = "Amended"
        CrackControl = "Minor" : FormStartReoInput = 0
        ' Two spans have three supports, so index 3 is filled as well; SupportWidth(3) is the
        ' right-hand end support.
        For i = 1 To 3
            SpanLength(i) = 3000 : SlabDepth(i) = 150 : SupportWidth(i) = 200 : ConcStrength(i) = 32 : ConcDens(i) = 2400
        Next
        ' CloseComposite hides SpanInformationForm, so it must hold a form even when no composite
        ' screen was opened.
        SpanInformationForm = New SpanInformation()
    End Sub

    ' The composite screen each back button opens is closed again (the span screen it shows asks to save).
    Private Shared Sub CloseComposite()
        ' When a back button never opened the composite screen, this is skipped and only the span
        ' screen is hidden.
        If CompositeInputForm IsNot Nothing Then Dialogs.MessagesOf(Sub() CompositeInputForm.Close())
        SpanInformationForm.Visible = False
    End Sub

    ''' <summary>
    ''' A new ReoInput each time means the reopened screen can only show what the field handlers
    ''' wrote into the globals, which is what the reopening test checks.
    ''' </summary>
    Private Shared Function OpenReo() As ReoInput
        ReoInputForm = New ReoInput()
        ReoInputForm.Show()
        Return ReoInputForm
    End Function

    Private Shared Function OpenLoads() As FormPointload
        ' The flag is cleared before the form is built, as the print options flag is cleared
        ' before NewOptions builds its form.
        InitializeFormPointload = False
        FormPointLoadForm = New FormPointload()
        FormPointLoadForm.Show()
        Return FormPointLoadForm
    End Function

    <Fact>
    Public Sub ReoPerSupportAndSpanIsKeptWhenTheScreenIsOpenedAgain()
        NewProject()
        Dim f = OpenReo()
        ' Support 2 is the only interior support of a two-span project and gets the defaults 500
        ' and Normal. The box for support 3, the end support, is hidden.
        Assert.Equal({"500", "Normal"}, {f.txtNegReoStrength(2).Text, f.txtDuctilityClass(2).Text})
        Assert.False(f.txtNegReoArea(3).Visible)
        f.txtNegReoArea(2).Text = "300" : f.txtNegReoCentre(2).Text = "30"
        f.txtNegReoEffLHS(2).Text = "800" : f.txtNegReoEffRHS(2).Text = "800"
        ' Typing "n" into the ductility box is turned into "Normal", as the next assert shows.
        f.txtPosReoArea(1).Text = "400" : f.txtPosReoStrength(1).Text = "500" : f.txtPosReoDuctility(1).Text = "n"
        f.txtPosReoEffDepth(1).Text = "110" : f.txtPosReoEffLHS(1).Text = "100" : f.txtPosReoEffRHS(1).Text = "100"
        Assert.Equal("Normal", f.txtPosReoDuctility(1).Text)
        ' Each field handler writes its value straight into the global arrays: areas and depths as
        ' Single, strengths as Short (500S).
        Assert.Equal({300.0F, 30.0F, 400.0F, 110.0F}, {NegReoArea(2), NegReoCentre(2), PosReoArea(1), PosReoEffDepth(1)})
        Assert.Equal({500S, 500S}, {NegReoStrength(2), PosReoStrength(1)})

        ' Leaving asks (answered No) whether span 1's values go to span 2; the check passes.
        Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick())
        ' A back press that passes the check clears ReoInputForm to Nothing.
        Assert.Null(ReoInputForm)
        CloseComposite()

        f = OpenReo()
        Assert.Equal({"300", "500", "Normal", "30", "800", "800"}, {f.txtNegReoArea(2).Text, f.txtNegReoStrength(2).Text,
                     f.txtDuctilityClass(2).Text, f.txtNegReoCentre(2).Text, f.txtNegReoEffLHS(2).Text, f.txtNegReoEffRHS(2).Text})
        Assert.Equal({"400", "500", "Normal", "110"}, {f.txtPosReoArea(1).Text, f.txtPosReoStrength(1).Text,
                     f.txtPosReoDuctility(1).Text, f.txtPosReoEffDepth(1).Text})
        Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick())
        CloseComposite()
    End Sub

    <Fact>
    Public Sub PointAndLineLoadAreEnteredDrawnAndKept()
        NewProject()
        Dim f = OpenLoads()
        ' Two loads make rows 0 and 1 visible. The text boxes count from 0 and the globals from 1,
        ' so row 0 feeds PointLoad(1) and xcoordinate(1), and row 1 feeds index 2.
        f.txtnoofload.Text = "2"
        Assert.True(f.txtloadvalue(1).Visible And Not f.txtloadvalue(2).Visible)
        ' "d" is stored as "Dead", and the "l" below it as "Live".
        f.txtloadvalue(0).Text = "10" : f.txtxcoordinate(0).Text = "1500" : f.txtLoadClassification(0).Text = "d"
        f.txtloadwidth(0).Text = "200" : f.txtloadlength(0).Text = "200"
        ' Load type index 2 makes the row a line load (LineLoad(2)). Index 0 is the static point
        ' load the rows start with, and index 1 is the moving load used in the later tests.
        f.cmbLoadType(1).SelectedIndex = 2
        f.txtloadvalue(1).Text = "5" : f.txtxcoordinate(1).Text = "4500" : f.txtLoadClassification(1).Text = "l"
        f.txtlineloadwidth(1).Text = "300"
        Assert.True(PointLoad(1) And StaticLoad(1) And LineLoad(2) And Not PointLoad(2))
        Assert.Equal({10.0F, 1500.0F, 5.0F, 4500.0F, 300.0F}, {PointLoadValue(1), xcoordinate(1), PointLoadValue(2), xcoordinate(2), LineLoadWidth(2)})
        Assert.Equal({"Dead", "Live"}, {LoadClass(1), LoadClass(2)})

        Assert.Empty(Dialogs.MessagesOf(Sub() f.DrawPointLine.PerformClick()))
        Assert.True(f.picDraw.Visible)
        Dim bmp = CType(f.picDraw.Image, Drawing.Bitmap)
        ' Each pixel number p is split into x = p Mod width and y = p \ width. The drawing counts
        ' as made once any pixel is not white.
        Assert.True(Enumerable.Range(0, bmp.Width * bmp.Height).Any(Function(p) bmp.GetPixel(p Mod bmp.Width, p \ bmp.Width).ToArgb() <> Drawing.Color.White.ToArgb()))

        Assert.Empty(Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick()))
        ' Leaving with valid loads sets PointLoadExists for the composite screen.
        Assert.True(PointLoadExists)
        CloseComposite()

        f = OpenLoads()
        Assert.Equal({"2", "10", "1500", "Dead", "200", "5", "4500", "Live", "300"}, {f.txtnoofload.Text, f.txtloadvalue(0).Text,
                     f.txtxcoordinate(0).Text, f.txtLoadClassification(0).Text, f.txtloadwidth(0).Text, f.txtloadvalue(1).Text,
                     f.txtxcoordinate(1).Text, f.txtLoadClassification(1).Text, f.txtlineloadwidth(1).Text})
        ' The load types are restored as well, so row 1 comes back as a line load.
        Assert.Equal({0, 2}, {f.cmbLoadType(0).SelectedIndex, f.cmbLoadType(1).SelectedIndex})
        Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick())
        CloseComposite()
    End Sub

    ' A wrong entry in a reo field is refused with the field's own message and the box is cleared;
    ' an empty required field stops the screen with CheckReoInput's message.
    <Fact>
    Public Sub ReoChecks_RefuseWrongEntriesWithTheirMessages()
        NewProject()
        Dim f = OpenReo()
        ' A non-numeric area is refused and its box emptied.
        Assert.Equal({"Area must be a number"}, Dialogs.MessagesOf(Sub() f.txtTopDefReoArea(1).Text = "x"))
        Assert.Equal("", f.txtTopDefReoArea(1).Text)
        ' 6000 is above the 0 to 5000 range, so the box is refused and NegReoArea(2) keeps 0.
        Assert.Equal({"Area must be between 0 and 5000"}, Dialogs.MessagesOf(Sub() f.txtNegReoArea(2).Text = "6000"))
        Assert.Equal(0.0F, NegReoArea(2))

        ' Support 2 has no negative reo centre yet. CheckReoInput reports that and sets CheckedReo
        ' to 1, while a pass sets it to 0 (see below).
        Assert.Equal({"Check depth of negative reo"}, Dialogs.MessagesOf(Sub() CheckReoInput()))
        Assert.Equal(1S, CheckedReo)
        f.txtNegReoCentre(2).Text = "30"
        f.txtPosReoArea(2).Text = "400"
        ' A positive area for span 2 with no yield strength fails the check on leaving, and the
        ' form stays open.
        Assert.Equal({"Check yield strength of positive reo"}, Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick()))
        Assert.Same(f, ReoInputForm)
        ' With span 2's positive area removed, no positive strength is required, so only the
        ' centre entered above is checked.
        f.txtPosReoArea(2).Text = ""
        CheckReoInput()
        Assert.Equal(0S, CheckedReo)
        Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick())
        CloseComposite()
    End Sub

    ' Span 1's right-hand distance of positive reo, typed key by key, goes whole to span 2, and
    ' the strength typed after it still follows span 1.
    <Fact>
    Public Sub PosReoDistanceAndStrengthTypedInSpan1GoToSpan2()
        NewProject()
        Dim f = OpenReo()
        ' Each Text value stands for one keystroke and fires the change handler. Only the final
        ' "100" must reach span 2, not a partial value.
        For Each typed In {"1", "10", "100"} : f.txtPosReoEffRHS(1).Text = typed : Next
        For Each typed In {"5", "50", "500"} : f.txtPosReoStrength(1).Text = typed : Next
        Dim copied = {f.txtPosReoEffRHS(2).Text, f.txtPosReoStrength(2).Text}
        ' This centre is the one entry that CheckReoInput still needs before the back button lets
        ' the screen close.
        f.txtNegReoCentre(2).Text = "30"
        Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick())
        CloseComposite()
        Assert.Equal({"100", "500"}, copied)
    End Sub

    ' An effective depth of two figures below 20 mm is refused when its box is left.
    <Fact>
    Public Sub PosReoEffectiveDepthBelow20IsRefusedOnLeaving()
        NewProject()
        Dim f = OpenReo()
        ' Focus is placed first so that moving it to the next box raises the leave check.
        f.txtPosReoEffDepth(1).Focus()
        Dim messages = Dialogs.MessagesOf(Sub()
                                              ' With a 150 mm slab the allowed range is 20 to 130
                                              ' mm. The value 12 is below it, so the box is
                                              ' cleared and PosReoEffDepth(1) stays 0.
                                              f.txtPosReoEffDepth(1).Text = "12"
                                              f.txtPosReoEffLHS(1).Focus()
                                          End Sub)
        Dim kept = {f.txtPosReoEffDepth(1).Text, CStr(PosReoEffDepth(1))}
        f.txtNegReoCentre(2).Text = "30"
        Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick())
        CloseComposite()
        Assert.Equal({"Effective depth must be between 20 and slab depth - 20mm"}, messages)
        Assert.Equal({"", "0"}, kept)
    End Sub

    ' A load outside the spans, a non-numeric or empty field and a second moving load are refused
    ' with the code's own messages.
    <Fact>
    Public Sub LoadChecks_RefuseWrongEntriesWithTheirMessages()
        NewProject()
        Dim f = OpenLoads()
        f.txtnoofload.Text = "2"
        ' Two 3000 mm spans make 6000 mm of slab, so 7000 lies outside. The box is cleared and
        ' xcoordinate(1) stays 0.
        Assert.Equal({"Load location outside the slab system"}, Dialogs.MessagesOf(Sub() f.txtxcoordinate(0).Text = "7000"))
        Assert.Equal({"", "0"}, {f.txtxcoordinate(0).Text, CStr(xcoordinate(1))})
        Assert.Equal({"load value must be a number"}, Dialogs.MessagesOf(Sub() f.txtloadvalue(0).Text = "ten"))
        ' Load 1's value was refused and left empty, so CheckPointLoadInput stops there and sets
        ' CheckedPtLoad to 1.
        Assert.Equal({"Check load value"}, Dialogs.MessagesOf(Sub() CheckPointLoadInput()))
        Assert.Equal(1S, CheckedPtLoad)

        ' Both rows are made full moving loads, with points, analysis positions and a wheel
        ' choice, so that the number of moving loads is the only fault left.
        f.cmbLoadType(0).SelectedIndex = 1 : f.cmbLoadType(1).SelectedIndex = 1
        For i = 0 To 1
            f.txtloadvalue(i).Text = "10" : f.txtloadwidth(i).Text = "200" : f.txtloadlength(i).Text = "200"
            f.txtstartpoint(i).Text = "500" : f.txtendpoint(i).Text = "5500" : f.txtanalpos(i).Text = "5"
            f.cmbWheel(i).SelectedIndex = 1
        Next
        Assert.Equal({"Too many moving loads, only one is allowed"}, Dialogs.MessagesOf(Sub() f.DrawPointLine.PerformClick()))
        Assert.Equal(1S, CheckedPtLoad)
        ' Cutting the count to 1 leaves a single moving load, so leaving raises no message.
        f.txtnoofload.Text = "1"
        Assert.Empty(Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick()))
        CloseComposite()
    End Sub

    ' Two moving loads followed by a static one: only the second moving load is refused, once.
    <Fact>
    Public Sub SecondMovingLoad_IsRefusedOnceWhenAStaticLoadFollows()
        NewProject()
        Dim f = OpenLoads()
        f.txtnoofload.Text = "3"
        ' Rows 0 and 1 are moving loads and row 2 is a static dead point load at 1500 mm. The
        ' single message expected shows that the static row after them does not repeat the
        ' refusal.
        f.cmbLoadType(0).SelectedIndex = 1 : f.cmbLoadType(1).SelectedIndex = 1
        For i = 0 To 2
            f.txtloadvalue(i).Text = "10" : f.txtloadwidth(i).Text = "200" : f.txtloadlength(i).Text = "200"
        Next
        For i = 0 To 1
            f.txtstartpoint(i).Text = "500" : f.txtendpoint(i).Text = "5500" : f.txtanalpos(i).Text = "5"
            f.cmbWheel(i).SelectedIndex = 1
        Next
        f.txtxcoordinate(2).Text = "1500" : f.txtLoadClassification(2).Text = "d"
        Assert.Equal({"Too many moving loads, only one is allowed"}, Dialogs.MessagesOf(Sub() CheckPointLoadInput()))
        Assert.Equal(1S, CheckedPtLoad)
        f.txtnoofload.Text = "1"
        Assert.Empty(Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick()))
        CloseComposite()
    End Sub

    ' Span 1's fire reo strength and support 2's negative area, changed after their first entry,
    ' ask on leaving whether all spans change.
    <Fact>
    Public Sub ChangedSpan1FireStrengthAndSupport2AreaAskToChangeAllSpans()
        NewProject()
        ' Three spans give a second interior support, support 3, to receive the copied area. The
        ' fire period is set before OpenReo builds the form.
        NoofSpans = 3 : FireResPeriod = 60
        Dim f = OpenReo()
        f.txtNegReoArea(2).Focus()
        ' This first entry sets the area. Only the changes typed after it make the screen ask on
        ' leaving.
        f.txtNegReoArea(2).Text = "300"
        f.txtFERStrength(1).Focus()
        Dim messages = Dialogs.MessagesOf(Sub()
                                              For Each typed In {"4", "45", "450"} : f.txtFERStrength(1).Text = typed : Next
                                              f.txtNegReoArea(2).Focus()
                                              For Each typed In {"2", "25", "250"} : f.txtNegReoArea(2).Text = typed : Next
                                              f.txtFERStrength(1).Focus()
                                          End Sub, answer:=DialogResult.Yes)
        ' The copies are read before the back press, while the form's boxes still exist.
        Dim copied = {f.txtFERStrength(3).Text, f.txtNegReoArea(3).Text}
        f.txtNegReoCentre(2).Text = "30" : f.txtNegReoEffLHS(2).Text = "800" : f.txtNegReoEffRHS(2).Text = "800"
        Dialogs.MessagesOf(Sub() f.BackToComposite.PerformClick())
        CloseComposite()
        Assert.Null(ReoInputForm)
        Assert.Equal({"Do you want all fire reo strengths to change?", "Do you want all areas of negative reinforcement to change?"}, messages)
        Assert.Equal({"450", "250"}, copied)
    End Sub
End Class
