' Composite input screen: the screen as the Composite button opens it for a typed-in 3-span
' AS project, and the field checks it rests on. Message boxes are answered by Dialogs.MessagesOf.
Public Class CompositeInputTests

    ' Span input of a new 3-span project, then the screen opened as ValidateSpanInfo opens it.
    Private Shared Function OpenScreen(Optional newProject As Boolean = True) As CompositeInput
        ' Only a new project is reset and given its three 3000 mm spans; with newProject False the
        ' module values left by the previous opening stay as they were, which is how the reopening
        ' test sees its earlier entries.
        If newProject Then
            SpanInputCheck.NewProject()
            ProjectName = "Three spans" : NoofSpans = 3 : DesignStandard = "AS" : Standard = "Amended"
            For i = 1 To 3 : SpanLength(i) = 3000 : SlabDepth(i) = 150 : ConcDens(i) = 2400 : Next
            NewCompInfo = 1
        End If
        Common.InitializeCompositeInput = False
        ' The form goes into CompositeInputForm as well as being returned, so code that reaches
        ' the screen through that variable, not through the returned reference, sees this
        ' instance.
        CompositeInputForm = New CompositeInput()
        CompositeInputForm.Show()
        Return CompositeInputForm
    End Function

    Private Shared Sub CloseScreen(f As CompositeInput)
        ' A SpanInformation form is created first when none exists, so setting Visible after the
        ' close never meets Nothing; the form is left hidden, not closed.
        If SpanInformationForm Is Nothing Then SpanInformationForm = New SpanInformation()
        f.Close()
        SpanInformationForm.Visible = False
    End Sub

    <Fact>
    Public Sub ThreeSpans_ValuesAndChoicesAreKeptWhenTheScreenIsOpenedAgain()
        Dim f As CompositeInput = Nothing
        Dim shown = MessagesOf(Sub()
                                   f = OpenScreen()
                                   ' Span 3 has its boxes and span 4's are hidden, matching
                                   ' NoofSpans = 3.
                                   Assert.True(f.txtImposedLoad(3).Visible And f.txtCombFac(3).Visible And f.cmbExposure.Visible)
                                   Assert.False(f.txtImposedLoad(4).Visible)
                                   Assert.Equal("1", f.txtSuperDeadLoad(1).Text)
                                   ' Values typed into span 1 go on to the later spans, as the
                                   ' asserts on spans 2 and 3 show. For example, "t" in span 1
                                   ' shows as "Total" in span 3.
                                   f.txtImposedLoad(1).Text = "3"
                                   f.txtConcStrength(1).Text = "32"
                                   f.txtSlabDefCriterion(1).Text = "t"
                                   Assert.Equal("3", f.txtImposedLoad(3).Text)
                                   Assert.Equal("Total", f.txtSlabDefCriterion(3).Text)
                                   Assert.Equal("250", f.txtSlabDefLimit(2).Text)
                                   ' Span 2 is then given its own load of 5, and the asserts below
                                   ' show it is kept apart from spans 1 and 3.
                                   f.txtImposedLoad(2).Text = "5"
                                   f.cmbExposure.SelectedIndex = 2
                                   f.cmbBuildLocation.SelectedIndex = 0
                                   f.cmbDegCC.SelectedIndex = 1
                                   f._optUsage_2.Checked = True
                                   ' The module arrays follow the boxes: span 2 holds 5 while
                                   ' spans 1 and 3 hold the 3 copied from span 1.
                                   Assert.Equal({3.0F, 5.0F, 3.0F}, {ImposedLoad(1), ImposedLoad(2), ImposedLoad(3)})
                                   Assert.Equal(32.0F, ConcStrength(3))
                                   ' The choices become module values: exposure index 2 gives
                                   ' Temperate, location index 0 gives 1, crack control index 1
                                   ' gives Moderate, and usage option 2 gives Storage.
                                   Assert.Equal("Temperate|1|Moderate|Storage", Exposure & "|" & ThisLocation & "|" & CrackControl & "|" & Usage)
                                   ' With every field filled, the check leaves CheckedComp at 0;
                                   ' the empty-field test below gets 1.
                                   CheckCompInput()
                                   Assert.Equal(0, CheckedComp)
                                   CloseScreen(f)
                               End Sub)
        ' Leaving asks nothing: only the box in use is checked on closing.
        Assert.Empty(shown)

        ' Reopened as an existing project without a reset, the screen must show the stored entries
        ' and choices. cmbRedist is expected at index 1 although this test never sets it.
        ExistingProject = 1
        MessagesOf(Sub() f = OpenScreen(False))
        Assert.Equal("5", f.txtImposedLoad(2).Text)
        Assert.Equal("32", f.txtConcStrength(3).Text)
        Assert.Equal("Total", f.txtSlabDefCriterion(2).Text)
        Assert.Equal({2, 0, 1, 1}, {f.cmbExposure.SelectedIndex, f.cmbBuildLocation.SelectedIndex, f.cmbDegCC.SelectedIndex, f.cmbRedist.SelectedIndex})
        Assert.True(f._optUsage_2.Checked)
        MessagesOf(Sub() CloseScreen(f))
    End Sub

    <Theory>
    <InlineData("_txtImposedLoad_", "abc", "Load must be a number")>
    <InlineData("_txtImposedLoad_", "60", "load must be between 0 and 50")>
    <InlineData("_txtSuperDeadLoad_", "-", "Load must be positive")>
    <InlineData("_txtConcStrength_", "10", "Concrete strength must be between 15 and 50")>
    <InlineData("_txtConcStrength_", "x1", "Concrete strength must be a number")>
    <InlineData("_txtSlabDefCriterion_", "x", "Input must be Total or Incremental")>
    <InlineData("_txtSlabDefLimit_", "2000", "Value must be between 1 and 1000")>
    <InlineData("_txtShortTermFac_", "0.5", "Value must be 0.7 or 1.0")>
    <InlineData("_txtLongTermFac_", "5", "Value must be 0.4 or 0.6")>
    <InlineData("_txtCombFac_", "0.9", "Value must be 0.4 or 0.6")>
    <InlineData("_txtkcs_", "3", "Value must be between 0 and 2")>
    Public Sub MistakeInAFieldShowsItsMessageAndEmptiesTheField(box As String, typed As String, message As String)
        Dim t As TextBox = Nothing
        Dim shown = MessagesOf(Sub()
                                   Dim f = OpenScreen()
                                   ' Controls is searched by name, so each box must sit directly
                                   ' on the form and be named with the prefix plus its span
                                   ' number, such as _txtImposedLoad_2.
                                   t = CType(f.Controls(box & "2"), TextBox)
                                   t.Text = typed
                                   CloseScreen(f)
                               End Sub)
        ' Exactly one message is expected even though the screen is closed after the bad entry, so
        ' closing must add no second message.
        Assert.Equal({message}, shown.ToArray())
        Assert.Equal("", t.Text)
    End Sub

    <Fact>
    Public Sub EmptyFieldIsReportedWhenLeavingTheScreen()
        Dim shown = MessagesOf(Sub()
                                   Dim f = OpenScreen()
                                   f.txtImposedLoad(1).Text = "3"
                                   f.txtConcStrength(1).Text = "32"
                                   f.txtSlabDefCriterion(1).Text = "i"
                                   ' With span 2's superimposed dead load emptied, CheckCompInput
                                   ' reports it and sets CheckedComp to 1.
                                   f.txtSuperDeadLoad(2).Text = ""
                                   ' After "i" in span 1, span 3's limit shows 500, whereas "t"
                                   ' gave 250 in the first test: the criterion typed decides the
                                   ' limit the other spans show.
                                   Assert.Equal("500", f.txtSlabDefLimit(3).Text)
                                   CheckCompInput()
                                   Assert.Equal(1, CheckedComp)
                                   CloseScreen(f)
                               End Sub)
        Assert.Equal({"Check superimposed dead loads"}, shown.ToArray())
    End Sub

    ' A deflection limit typed key by key into span 1 goes whole to the other spans.
    <Fact>
    Public Sub Span1DeflectionLimitTypedKeyByKeyGoesWholeToTheOtherSpans()
        Dim copied As String() = Nothing
        MessagesOf(Sub()
                       Dim f = OpenScreen()
                       ' Each keystroke sets Text, so "3" and "30" pass through first; the other
                       ' boxes and SlabDefLimit(3) must end at the full 300, not at a partial
                       ' value.
                       For Each typed In {"3", "30", "300"} : f.txtSlabDefLimit(1).Text = typed : Next
                       copied = {f.txtSlabDefLimit(2).Text, f.txtSlabDefLimit(3).Text, CStr(SlabDefLimit(3))}
                       CloseScreen(f)
                   End Sub)
        Assert.Equal({"300", "300", "300"}, copied)
    End Sub
End Class
