' Span input, input sketch and project files, through the span screen as
' the program opens it from MainForm's Accept button.
Public Class SpanTests
    Implements IDisposable

    Private Shared ReadOnly Shown As New List(Of String)
    Private ReadOnly Closer As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler Closer.Tick, AddressOf CloseDialogs
        Closer.Start()
        Shown.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Dispose()
    End Sub

    ' Message boxes: the text is kept and "No" is pressed where there is one, else the box is
    ' closed. File dialogs: their Open/Save button is pressed on the name already in them.
    Private Shared Sub CloseDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Shown.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                Dim no = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "No")
                If no IsNot Nothing Then no.PerformClick() Else f.Close()
            ElseIf f.GetType().Name = "DialogForm" Then
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
            End If
        Next
    End Sub

    ' The span screen as MainForm's Accept opens it, with a new project started.
    Private Shared Function SpanScreen() As SpanInformation
        ' A span form left disposed or unbuilt by another test class is dropped first.
        If SpanInformationForm IsNot Nothing AndAlso (SpanInformationForm.IsDisposed OrElse SpanInformationForm.txtProjectName Is Nothing) Then
            JalroLia.My.MyProject.Forms.SpanInformation = Nothing
            SpanInformationForm = Nothing
            InitializeSpanInformation = False
        End If
        If SpanInformationForm Is Nothing Then
            Dim m As New MainForm
            m.Show()
            m.Accept.PerformClick()
        Else
            SpanInformationForm.Visible = True
            SpanInformationForm.toolNew1_Click(Nothing, EventArgs.Empty)
        End If
        Application.DoEvents()
        Return SpanInformationForm
    End Function

    ' Typing a value: focus first (so leaving the previous box validates it), then the text.
    Private Shared Sub Enter(box As Control, text As String)
        box.Focus()
        box.Text = text
        Application.DoEvents()
    End Sub

    ' Three spans of 4000 x 150 on 300 wide supports, deck ends overhanging 50 at both ends.
    Private Shared Function ThreeSpans() As SpanInformation
        Dim f = SpanScreen()
        Enter(f.txtProjectName, "Bridge Street")
        Enter(f.txtNoofSpans, "3")
        Enter(f.txtSpanLength(1), "4000")
        Enter(f.txtSlabDepth(1), "150")
        Enter(f.txtSupportWidth(1), "300")
        Enter(f.txtLHSDeckOverhang(1), "50")
        Enter(f.txtRHSDeckOverhang(3), "50")
        Enter(f.txtProjectName, "Bridge Street")
        Return f
    End Function

    <Fact>
    Public Sub SpanInputFromAccept_FillsTheSpansAndOpensFormworkAndCompositeInput()
        Dim f = ThreeSpans()
        Assert.Equal({4000.0F, 4000.0F, 4000.0F}, {SpanLength(1), SpanLength(2), SpanLength(3)})
        Assert.Equal({150.0F, 150.0F, 150.0F}, {SlabDepth(1), SlabDepth(2), SlabDepth(3)})
        Assert.Equal({300.0F, 300.0F, 300.0F, 300.0F}, {SupportWidth(1), SupportWidth(2), SupportWidth(3), SupportWidth(4)})
        Assert.Equal({"YES", "No", "No", "YES"}, {f.txtRHSDeckEnd(0).Text, f.txtRHSDeckEnd(1).Text, f.txtRHSDeckEnd(2).Text, f.txtRHSDeckEnd(3).Text})
        Assert.True(f.FmwkInput.Visible And f.cmdDrawInput.Visible)

        f.FmwkInput.PerformClick()
        Assert.True(FormworkInputForm IsNot Nothing AndAlso FormworkInputForm.Visible)
        Assert.False(f.Visible)
        FormworkInputForm.Close()
        ReturnSpanInput()
        Assert.True(f.Visible)
        Assert.Equal("4000", f.txtSpanLength(2).Text)

        ConcDens(1) = 2400
        SpanInputChanged = False
        f.ConfigureToolbar(False)
        f.CompositeInput.PerformClick()
        Assert.True(CompositeInputForm IsNot Nothing AndAlso CompositeInputForm.Visible)
        CompositeInputForm.Close()
        ReturnSpanInput()
    End Sub

    <Fact>
    Public Sub DrawInput_DrawsTheSketchOfTheSpans()
        Dim f = ThreeSpans()
        f.Picture1.Image = Nothing
        f.cmdDrawInput.PerformClick()
        Dim bmp = CType(f.Picture1.Image, Drawing.Bitmap)
        Assert.NotNull(bmp)
        Dim blue = 0
        For x = 0 To bmp.Width - 1 Step 2
            For y = 0 To bmp.Height - 1 Step 2
                If bmp.GetPixel(x, y).ToArgb() = Drawing.Color.Blue.ToArgb() Then blue += 1
            Next
        Next
        Assert.True(blue > 100, "slab outline drawn in blue: " & blue)
    End Sub

    ' A redraw puts a new bitmap in the picture box and releases the one it replaces.
    <Fact>
    Public Sub DrawInputAgain_ReleasesTheSketchItReplaces()
        Dim f = ThreeSpans()
        f.cmdDrawInput.PerformClick()
        Dim first = f.Picture1.Image
        f.cmdDrawInput.PerformClick()
        Assert.NotSame(first, f.Picture1.Image)
        Assert.Throws(Of ArgumentException)(Function() first.Width)
    End Sub

    <Fact>
    Public Sub SaveThenNewThenOpen_BringsTheSameValuesBack()
        Dim f = ThreeSpans()
        Enter(f.txtSpanLength(2), "5000")
        Enter(f.txtSlabDepth(2), "200")
        f.cmbFRR.SelectedIndex = 1
        f.cmbDeckThickness.SelectedIndex = 1
        Enter(f.txtProjectName, "Bridge Street")
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "SpanTests.cdk")
        FileManagement.ProjectPath = path
        f.ToolSave1.PerformClick()
        Assert.True(IO.File.Exists(path))
        Assert.Equal(1, ProjectSaved)

        f.toolNew1_Click(Nothing, EventArgs.Empty)
        Assert.Equal("", f.txtSpanLength(1).Text)
        Assert.Equal(0, NoofSpans)

        f.SavingProjectsOpen.FileName = path
        f.ToolOpen1.PerformClick()
        Assert.Equal("Bridge Street", f.txtProjectName.Text)
        Assert.Equal("3", f.txtNoofSpans.Text)
        Assert.Equal({"4000", "5000", "4000"}, {f.txtSpanLength(1).Text, f.txtSpanLength(2).Text, f.txtSpanLength(3).Text})
        Assert.Equal({150.0F, 200.0F, 150.0F}, {SlabDepth(1), SlabDepth(2), SlabDepth(3)})
        Assert.Equal("300", f.txtSupportWidth(4).Text)
        Assert.Equal({"50", "50"}, {f.txtLHSDeckOverhang(1).Text, f.txtRHSDeckOverhang(3).Text})
        Assert.Equal({50.0F, 50.0F}, {LHSDeckOverhang(1), RHSDeckOverhang(3)})
        Assert.Equal({"60", "0.90"}, {f.cmbFRR.Text, f.cmbDeckThickness.Text})
        Assert.Equal(100, FireSlabDepth)
        Assert.Equal(0, CheckedSpanInfo)
        Assert.NotNull(f.Picture1.Image)
    End Sub

    <Fact>
    Public Sub FieldChecks_ShowTheirMessagesAndKeepTheScreenUsable()
        Dim f = ThreeSpans()
        Enter(f.txtSpanLength(3), "4a")
        Assert.Contains("Span length must be a number", Shown)
        Assert.Equal("", f.txtSpanLength(3).Text)
        Assert.Equal(0.0F, SpanLength(3))
        Enter(f.txtSlabDepth(2), "1500")
        Assert.Contains("Slab depth must be between 90 and 1000", Shown)
        Enter(f.txtSpanLength(3), "4000")
        Enter(f.txtSlabDepth(2), "150")

        ' An empty project name stops the Formwork button at the check; the screen stays.
        Enter(f.txtProjectName, "")
        f.FmwkInput.PerformClick()
        Assert.Contains("Check Project Name", Shown)
        Assert.Equal(1, CheckedSpanInfo)
        Assert.True(FormworkInputForm Is Nothing OrElse Not FormworkInputForm.Visible)
        Assert.True(f.Visible)

        Enter(f.txtProjectName, "Bridge Street")
        Enter(f.txtNoofSpans, "12")
        Enter(f.txtSpanLength(1), "4000")
        Assert.Contains("Number of spans must be between 1 and 10", Shown)
        Assert.Equal("", f.txtNoofSpans.Text)
        Assert.Equal(3, NoofSpans)
    End Sub

    ' A lone minus in support 1 of ten spans, and one span over a zero support, clear their
    ' boxes with a message of their own and no error.
    <Fact>
    Public Sub ClearedSupportAndSpanCount_RaiseNoError()
        Dim f = SpanScreen()
        Enter(f.txtProjectName, "Bridge Street")
        Enter(f.txtNoofSpans, "10")
        Enter(f.txtSupportWidth(1), "-")
        Assert.Contains("Width must be positive", Shown)
        Enter(f.txtNoofSpans, "3")
        Enter(f.txtSupportWidth(1), "0")
        Enter(f.txtNoofSpans, "1")
        Assert.Contains("One span cannot have a zero support width", Shown)
        Assert.Equal("", f.txtNoofSpans.Text)
        Assert.DoesNotContain("Please contact Obsatra Building Products for advice. The project data will now be saved.", Shown)
    End Sub

    ' A deck end set to No and back to YES keeps the inner overhangs stored negative, as typed.
    <Fact>
    Public Sub DeckEndBackToYes_KeepsTheInnerOverhangsNegative()
        Dim f = ThreeSpans()
        Enter(f.txtRHSDeckEnd(1), "YES")
        Enter(f.txtRHSDeckOverhang(1), "15")
        Enter(f.txtLHSDeckOverhang(2), "15")
        Enter(f.txtRHSDeckEnd(1), "No")
        Enter(f.txtRHSDeckEnd(1), "YES")
        Assert.Equal({-15.0F, -15.0F}, {RHSDeckOverhang(1), LHSDeckOverhang(2)})
    End Sub

    ' Yes to saving, then Cancel in the save dialog: New and Exit keep the project open.
    <Fact>
    Public Sub CancelledSaveOnNewAndExit_KeepsTheProject()
        Dim f = ThreeSpans()
        FileManagement.ProjectPath = ""
        Closer.Stop()
        Dim saveDialogs = 0
        Dim cancel = Sub(d As Form)
                         saveDialogs += 1
                         ' a dialog that keeps coming back is let go, so the run ends
                         If saveDialogs > 1 Then FileManagement.Cancelled = 1
                         d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
                     End Sub
        Dialogs.MessagesOf(Sub() f.toolNew1_Click(Nothing, EventArgs.Empty), cancel, DialogResult.Yes)
        Assert.Equal({"3", "4000"}, {f.txtNoofSpans.Text, f.txtSpanLength(1).Text})
        Dialogs.MessagesOf(Sub() f.ToolExit.PerformClick(), cancel, DialogResult.Yes)
        Assert.Equal(2, saveDialogs)
        Assert.False(f.IsDisposed)
        ' A save that fails (no project name) keeps it open too.
        ProjectName = ""
        Assert.Contains("Enter a project name before saving", Dialogs.MessagesOf(Sub() f.ToolExit.PerformClick(), cancel, DialogResult.Yes))
        Assert.False(f.IsDisposed)
        ' So does the window's close box.
        Assert.Contains("Enter a project name before saving", Dialogs.MessagesOf(Sub() f.Close(), cancel, DialogResult.Yes))
        Assert.False(f.IsDisposed)
    End Sub

    ' Yes to saving a named project that has no spans yet: New says why once and keeps the name.
    <Fact>
    Public Sub NewWithoutSpans_SaysWhyOnceAndKeepsTheProject()
        Dim f = SpanScreen()
        Enter(f.txtProjectName, "NoSpans")
        f.txtNoofSpans.Focus()
        Closer.Stop()
        Dim breaker As New Timer With {.Interval = 3000}
        AddHandler breaker.Tick, Sub() FileManagement.Cancelled = 1 ' ends a save loop that never would
        breaker.Start()
        Dim texts = Dialogs.MessagesOf(Sub() f.toolNew1_Click(Nothing, EventArgs.Empty), Nothing, DialogResult.Yes)
        breaker.Dispose()
        Assert.Equal(1, texts.Where(Function(t) t.StartsWith("There must be")).Count())
        Assert.Equal("NoSpans", f.txtProjectName.Text)
    End Sub

    ' A depth of 90 to 100 with a decimal part lies within the 90 to 1000 the message names.
    <Fact>
    Public Sub SlabDepthOf95Point5_IsKept()
        Dim f = ThreeSpans()
        Enter(f.txtSlabDepth(2), "95.5")
        Enter(f.txtSpanLength(3), "4000")
        Assert.DoesNotContain("Slab depth must be between 90 and 1000", Shown)
        Assert.Equal({"95.5", "95.5"}, {f.txtSlabDepth(2).Text, CStr(SlabDepth(2))})
    End Sub
End Class
