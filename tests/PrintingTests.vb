' Printing a screen, print options and reports, through the program's own routines; what
' goes to the printer is read back from the PDF the CUPS printer leaves in ~/PDF.
Public Class PrintingTests

    Private Shared Function NewOptions() As PrintOptions
        InitializePrintOptions = False
        Dim f As New PrintOptions
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Closes the print preview once it is up; True when one came up.
    Private Shared Function ClosePreviewWhenShown(run As Action) As Boolean
        Dim seen As Boolean = False
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If TypeOf f Is PrintPreviewDialog Then seen = True : f.Close() : Exit For
                               Next
                           End Sub
        t.Start()
        run()
        t.Stop()
        Return seen
    End Function

    ' Runs what prints (the print options answered with "Printer") and gives the text of the PDF
    ' the printer leaves.
    Friend Shared Function PrintedText(run As Action) As String
        Dim dir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        IO.Directory.CreateDirectory(dir)
        Dim before = IO.Directory.GetFiles(dir, "*.pdf")
        Dialogs.MessagesOf(run, Sub(f)
                                    Dim o = TryCast(f, PrintOptions)
                                    If o Is Nothing Then Return
                                    o.radioPrinter.Checked = True
                                    o.buttonOk.PerformClick()
                                End Sub)
        For i = 1 To 120
            Threading.Thread.Sleep(500)
            Dim pdf = IO.Directory.GetFiles(dir, "*.pdf").Except(before).FirstOrDefault()
            If pdf Is Nothing Then Continue For
            Threading.Thread.Sleep(1000)
            Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        Next
        Return ""
    End Function

    ' The span screen from MainForm's Accept, with a typed-in 2-span project (its questions answered Yes).
    Friend Shared Function SpanScreen() As SpanInformation
        Dialogs.MessagesOf(Sub()
                               If SpanInformationForm Is Nothing OrElse Not SpanInformationForm.IsHandleCreated Then
                                   Dim m As New MainForm
                                   m.Show()
                                   m.Accept.PerformClick()
                               Else
                                   SpanInformationForm.Visible = True
                                   SpanInformationForm.toolNew1_Click(Nothing, EventArgs.Empty)
                               End If
                           End Sub, answer:=DialogResult.No)
        Dialogs.MessagesOf(Sub()
                               Application.DoEvents()
                               Dim f = SpanInformationForm
                               For Each t In {(f.txtProjectName, "Print Lane"), (f.txtNoofSpans, "2"), (f.txtSpanLength(1), "3000"), (f.txtSpanLength(2), "3700"),
                                              (f.txtSlabDepth(1), "160"), (f.txtSlabDepth(2), "160"), (f.txtSupportWidth(1), "250"),
                                              (f.txtSupportWidth(2), "250"), (f.txtSupportWidth(3), "250"), (f.txtLHSDeckOverhang(1), "60"),
                                              (f.txtRHSDeckOverhang(2), "60"), (f.txtProjectName, "Print Lane")}
                                   t.Item1.Focus()
                                   t.Item1.Text = ""
                                   t.Item1.Text = t.Item2
                                   Application.DoEvents()
                               Next
                           End Sub, answer:=DialogResult.Yes)
        Return SpanInformationForm
    End Function

    ' The place, size and font size of a screen and of each of its controls, all the way down.
    Private Shared Function Sizes(c As Control) As List(Of String)
        Dim l As New List(Of String) From {c.Name & " " & c.Bounds.ToString() & " " & c.Font.Size}
        For Each k As Control In c.Controls
            l.AddRange(Sizes(k))
        Next
        Return l
    End Function

    <Fact>
    Public Sub PrintScreen_PreviewsTheSpanScreenAndPutsItBack()
        Dim f = SpanScreen()
        Dim before = Sizes(f)
        For n = 1 To 2
            Assert.True(ClosePreviewWhenShown(Sub() Dialogs.MessagesOf(Sub() f.PrintToolStripMenuItem.PerformClick())))
        Next
        Assert.Equal(before, Sizes(f))
        Assert.True(f.ToolStrip1.Visible)
        Assert.Null(f.Controls("printTitle"))

        ' the formwork input screen, whose controls grew by each print
        Dialogs.MessagesOf(Sub() f.FmwkInput.PerformClick())
        Dim fi As Form = FormworkInputForm
        before = Sizes(fi)
        For n = 1 To 2
            Assert.True(ClosePreviewWhenShown(Sub() Dialogs.MessagesOf(Sub() FormworkInputForm.toolPrint.PerformClick())))
        Next
        Assert.Equal(before, Sizes(fi))
    End Sub

    ' The reinforcement screen at the print size (wider than high, so its fonts grow more than its
    ' rows): the top span table and the heading above the support table still show their text.
    <Fact>
    Public Sub ReoScreenAtThePrintSize_ShowsItsTopTableAndHeading()
        Dim t = GetType(ReoPointLoadTests)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
        t.GetMethod("NewProject", flags).Invoke(Nothing, Nothing)
        Dim f = CType(t.GetMethod("OpenReo", flags).Invoke(Nothing, Nothing), ReoInput)
        f.Width = 1076 : f.Height = 750
        For Each lab As Label In {f.lblSpanNo(1), f.lblSpanLength(1), f.lblNegReo}
            Dim b As New Drawing.Bitmap(lab.Width, lab.Height)
            lab.DrawToBitmap(b, New Drawing.Rectangle(0, 0, lab.Width, lab.Height))
            Dim ink = 0
            For x = 0 To b.Width - 1
                For y = 0 To b.Height - 1
                    If b.GetPixel(x, y).GetBrightness() < 0.3 Then ink += 1
                Next
            Next
            Assert.True(ink > 0, lab.Name & " shows no text")
        Next
    End Sub

    ' A screen capture on any machine: no error messages (and no save).
    <Fact>
    Public Sub CaptureRoutines_ShowNoErrors()
        Dim f As New Form
        f.Show()
        Assert.Empty(Dialogs.MessagesOf(Sub() PrintingFormsReqd.CaptureWindow(f.Handle.ToInt32(), True, 0, 0, f.ClientSize.Width, f.ClientSize.Height)))
        Assert.Empty(Dialogs.MessagesOf(Sub() PrintingFormsReqd.CaptureClient(f)))
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintOptions_KeepsTheChoicesAndCancelPrintsNothing()
        PrinterOptions = New PrinterOptionsClass
        CurrentForm = CurrentFormEnum.SpanInformation
        Dim f = NewOptions()
        Assert.True(f.toolPreview.Checked)
        Assert.False(f.listviewSpans.Visible)
        f.radioPrinter.Checked = True
        f.radioHorizontal.Checked = True
        f.buttonOk.PerformClick()
        Assert.True(PrintOptionOK)
        Assert.Equal(PrintAction.PrintToPrinter, PrinterOptions.PrintAction)
        Assert.Equal(Duplex.Horizontal, PrinterOptions.Duplex)

        f = NewOptions()
        Assert.True(f.radioPrinter.Checked)
        Assert.True(f.radioHorizontal.Checked)
        f.buttonCancel.PerformClick()
        Assert.False(PrintOptionOK)

        ' Cancel on the span screen's report: nothing is built for the printer
        Dim s = SpanScreen()
        PrintPageNo = 0
        Dialogs.MessagesOf(Sub() s.PrintInputDataAsReportToolStripMenuItem.PerformClick(), Sub(o) CType(o, PrintOptions).buttonCancel.PerformClick())
        Assert.False(PrintOptionOK)
        Assert.Equal(0, PrintPageNo)
    End Sub

    <Fact>
    Public Sub PrintOptions_ShowsAndKeepsPrintToFile()
        PrinterOptions = New PrinterOptionsClass
        PrinterOptions.PrintAction = PrintAction.PrintToFile
        CurrentForm = CurrentFormEnum.SpanInformation
        Dim f = NewOptions()
        Assert.True(f.rdbFile.Checked)
        f.buttonOk.PerformClick()
        Assert.Equal(PrintAction.PrintToFile, PrinterOptions.PrintAction)
    End Sub

    <Fact>
    Public Sub PrintOptions_ChoosesTheBlocksToPrint()
        PrinterOptions = New PrinterOptionsClass
        CurrentForm = CurrentFormEnum.FormworkAnalysisResults
        SpanInputCheck.SummaryPrint = False
        SpanInputCheck.NoofBlocks = 3
        InitializePrintOptions = False
        Dim f As New PrintOptions
        f.listviewSpans.Items.Add(New ListViewItem("All") With {.Checked = True})
        For i = 1 To 3
            f.listviewSpans.Items.Add(New ListViewItem("Block of spans " & i))
        Next
        f.Show()
        Application.DoEvents()
        Assert.True(f.listviewSpans.Visible)
        f.listviewSpans.Items(1).Checked = True
        f.listviewSpans.Items(3).Checked = True
        Assert.False(f.listviewSpans.Items(0).Checked)
        f.buttonOk.PerformClick()
        Assert.Equal({0, 1, 3, 0}, PrinterOptions.PrintSpans.Take(4).ToArray())
        Assert.Equal(30, SpanInputCheck.MaxSteps)

        f = NewOptions()
        f.listviewSpans.Items.Add(New ListViewItem("All") With {.Checked = True})
        f.listviewSpans.Items.Add(New ListViewItem("Block of spans 1"))
        f.buttonOk.PerformClick()
        Assert.Equal(1, PrinterOptions.PrintSpans(0))
        Assert.Equal(0, PrinterOptions.PrintSpans(1))
        Assert.Equal(45, SpanInputCheck.MaxSteps)
    End Sub

    ' The Printer reports break pages at 90 on the 0-100 scale: footer, new page, header.
    <Fact>
    Public Sub Reports_BreakThePageNearItsFoot()
        Printer.KillDoc()
        Printer.ScaleTop = 0 : Printer.ScaleLeft = 0 : Printer.ScaleWidth = 100 : Printer.ScaleHeight = 100
        PrintPageNo = 0
        msg = "x"
        Printer.CurrentY = 50
        PrintingFormsReqd.CheckPageNew()
        Assert.Equal(0, PrintPageNo)
        Assert.Equal(50.0F, Printer.CurrentY)
        Printer.CurrentY = 89.5F
        PrintingFormsReqd.CheckPageNew()
        Assert.Equal(1, PrintPageNo)
        Assert.True(ThisNewPage)
        Assert.InRange(Printer.CurrentY, 5.0F, 40.0F)
        Printer.KillDoc()
    End Sub

    ' The input data report as page images: when it ends at the foot of a page, the page breaks
    ' and the END OF INPUT DATA banner (resume point 1060) goes at the top of the next page.
    <Fact>
    Public Sub InputDataFile_EndBannerGoesOnTheNextPageAfterABreak()
        SummaryPrint = False : FmwkAuditPrint = False : CompAuditPrint = False : InputOnly = False
        InputDataComplete = False : ThisCancel = False : PrintInputComp = False : thisstep = 3
        PrinterMarginTop = 100 : PrinterMarginLeft = 100 : Printerscalewidth = 9 : Printerscaleheight = 6
        PrintPageNo = 0
        PrintLineFile = 401
        Dim lines As New List(Of Integer)
        For Each y As Single In {700.0F, 150.0F}
            pdoc = New PrintDocument With {.PrintController = New PreviewPrintController}
            AddHandler pdoc.PrintPage, Sub(sender, e)
                                           ThisNewPage = False
                                           PrinterCurrentY = y
                                           PrintingFormsReqd.PrintingInputDataFile(sender, e)
                                           lines.Add(PrintLineFile)
                                       End Sub
            pdoc.Print()
        Next
        Assert.Equal({1060, 1070}, lines)
        Assert.Equal(1, PrintPageNo)
    End Sub

    ' The input data report as page images, after the user has closed the status window: the
    ' pages go on to the end.
    <Fact>
    Public Sub InputDataFile_GoesOnAfterTheStatusWindowIsClosed()
        SpanScreen()
        MessageformForm = New MessageForm
        MessageformForm.Show()
        MessageformForm.Close()
        SummaryPrint = True : FmwkSummaryComplete = True : CompSummaryComplete = True : FmwkAuditPrint = False : CompAuditPrint = False
        InputOnly = True : ThisCancel = False : PrintPageNoFile = 0 : InputDataComplete = False : PrintLineFile = 100 : ThisNewPage = False
        For n = 1 To 10
            If InputDataComplete Then Exit For
            pdoc = New PrintDocument With {.PrintController = New PreviewPrintController}
            AddHandler pdoc.PrintPage, AddressOf SpanInputCheck.pdoc_PrintPage
            pdoc.Print()
        Next
        SummaryPrint = False
        Assert.True(InputDataComplete)
    End Sub

    <Fact>
    Public Sub InputDataReport_LandsOnThePrinterWithTheProjectsNumbers()
        Dim f = SpanScreen()
        Dim text = PrintedText(Sub() f.PrintInputDataAsReportToolStripMenuItem.PerformClick())
        Assert.Contains("Project Name: Print Lane", text)
        Assert.Matches("Centre to centre span length \(mm\) +3000 +3700", text)
        Assert.Matches("Support width \(mm\) +250 +250 +250", text)
        Assert.Contains("END OF INPUT DATA", text)
    End Sub

    ' From the span screen: formwork input, formwork analysis, its detailed results.
    Private Shared Function FormworkResults() As FormworkAnalOutput
        Dim s = SpanScreen()
        Dialogs.MessagesOf(Sub()
                               s.FmwkInput.PerformClick()
                               For n = 1 To 2
                                   FormworkInputForm.txtFmwkDefLimit(n).Text = "240"
                               Next
                               FormworkInputForm.FmwkCalc.PerformClick()
                               Dim summary = Application.OpenForms.OfType(Of FmwkModeResultsSummary).FirstOrDefault()
                               If summary Is Nothing Then Return
                               summary.FmwkSummary.CurrentCell = summary.FmwkSummary.Rows(0).Cells(0)
                               summary.SeeDetail.PerformClick()
                           End Sub)
        Application.DoEvents()
        Return FormworkAnalOutputForm
    End Function

    <Fact>
    Public Sub FormworkAuditAndSummaries_LandOnThePrinter()
        Dim f = FormworkResults()
        Dim audit = PrintedText(Sub() f.toolAudit.PerformClick())
        Assert.Contains("FORMWORK ANALYSIS AND DESIGN RESULTS", audit)
        Assert.Matches("Original span length \(mm\) +3000 +3700", audit)
        Assert.Contains("ANALYSIS RESULTS", audit)
        Assert.Contains("DESIGN RESULTS", audit)
        Assert.Contains("END OF FORMWORK MODE AUDIT TRAIL", audit)
        Assert.Contains("Page 3", audit)

        Dialogs.MessagesOf(Sub() f.FmwkDesign.PerformClick())
        Dim withInput = PrintedText(Sub() FormworkDesignForm.ToolSummaryInput.PerformClick())
        Dim without = PrintedText(Sub() FormworkDesignForm.ToolSummaryNoInput.PerformClick())
        For Each t In {withInput, without}
            Assert.Contains("SUMMARY OF FORMWORK DESIGN RESULTS", t)
            Assert.Matches("Original span length \(mm\) +3000 +3700", t)
            Assert.Contains("END OF FORMWORK RESULTS SUMMARY", t)
        Next
        Assert.Contains("FORMWORK MODE DATA", withInput)
        Assert.DoesNotContain("FORMWORK MODE DATA", without)
    End Sub

    ' The audit trail's page-by-page form (the "File (images)" choice): each PrintPage call draws
    ' one page and the next goes on where it stopped, through the sections of their own until the
    ' block is done.
    <Fact>
    Public Sub FormworkAuditFileForm_GoesOnPageByPageToTheEnd()
        FormworkResults()
        CurrentForm = CurrentFormEnum.FormworkAnalysisResults
        FmwkAuditPrint = True : FmwkAuditComplete = False : SummaryPrint = False : CompAuditPrint = False
        PageNoAudit = 1 : PrintPageNo = 0 : ThisXCount = 0 : ThisNewPage = False
        PrinterOptions.PrintAction = PrintAction.PrintToFile
        PrinterOptions.PrintSpans(0) = 1
        PrintLineFile = 2100
        Dim lines As New List(Of Integer)
        Dim pages As Integer
        Do While Not FmwkAuditComplete And pages < 40
            pdoc = New PrintDocument With {.PrintController = New PreviewPrintController}
            AddHandler pdoc.PrintPage, Sub(sender, e)
                                           SpanInputCheck.pdoc_PrintPage(sender, e)
                                           lines.Add(PrintLineFile)
                                       End Sub
            pdoc.Print()
            pages += 1
        Loop
        FmwkAuditPrint = False
        MessageformForm.Close() ' as the audit's caller does
        Assert.True(FmwkAuditComplete)
        Assert.InRange(pages, 4, 39)
        Assert.Equal(pages, PrintPageNo)
        ' the analysis results (4100-4690), the design actions (4800-5250), its own design rows
        ' (5300), then the block is done (2000)
        Assert.Contains(lines, Function(l) l >= 4110 And l <= 4690)
        Assert.Contains(lines, Function(l) l >= 4800 And l <= 5250)
        Assert.Equal(2000, lines.Last())
        Assert.Equal(lines.OrderBy(Function(l) If(l = 2000, Integer.MaxValue, l)).ToList(), lines)
    End Sub

    ' A page of the audit's analysis tables that broke after span 1's left-shear row goes on
    ' with its right-shear row and then span 2; it does not print span 1's row again and again.
    <Fact>
    Public Sub FormworkAuditFile_ResumesAfterALeftShearRowWithTheNextSpan()
        FormworkResults()
        XCount = 1
        Assert.True(SpansInBlock(1) >= 2)
        PrintLineFile = 4160 : AuditBlockNo = 1 : ThisNewPage = False
        PrinterMarginTop = 0 : Printerscaleheight = 10
        Dim done As Boolean
        Dim t As New Threading.Thread(Sub()
                                          Using bmp As New Drawing.Bitmap(850, 1100), g = Drawing.Graphics.FromImage(bmp)
                                              PrinterCurrentY = 5000 ' past the foot: the next check ends the page
                                              Dim r As New Drawing.Rectangle(0, 0, 850, 1100)
                                              FmwkAnalysisResultsFile(Nothing, New PrintPageEventArgs(g, r, r, New PageSettings()))
                                          End Using
                                          done = True
                                      End Sub)
        t.Start()
        If Not t.Join(20000) Then t.Abort()
        Assert.True(done, "the page never ends")
        Assert.True(ThisNewPage)
        Assert.Equal(2, AuditBlockNo)
        Assert.Equal(4130, PrintLineFile)
    End Sub

    ' The formwork data of the input report as a page image, for unpropped steel decking whose
    ' prop spacing is neither pans-fixed choice (3 or 4): "Props not added automatically." is one
    ' line, not drawn a second time by the shared print below it.
    <Fact>
    Public Sub FormworkDataFile_DrawsPropsNotAddedOnceForSteel()
        ProvProp = 0 : FrameType = "Steel" : PropSpacing = 1 : ThisNewPage = False
        PrinterMarginTop = 0 : Printerscaleheight = 10 : PrinterCurrentY = 0
        PrintersSizeF = New Drawing.SizeF(10, 20)
        PrintLineFile = 350
        Using bmp As New Drawing.Bitmap(850, 1100), g = Drawing.Graphics.FromImage(bmp)
            Dim r As New Drawing.Rectangle(0, 0, 850, 1100)
            PrintingFormsReqd.fmwkinputdataprintfile(Nothing, New PrintPageEventArgs(g, r, r, New PageSettings()))
        End Using
        Assert.Equal(20.0F, PrinterCurrentY)
        Assert.Equal(400, PrintLineFile)
    End Sub

    ' The composite helper's typed-in 3-span project (no point load), analysed and designed.
    Private Shared Function CompositeDesign() As CompAnalOutput
        Dim t = GetType(CompositeTests)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
        t.GetMethod("NewProject", flags).Invoke(Nothing, {False})
        t.GetMethod("Calculate", flags).Invoke(Nothing, {False})
        ' the composite tests' box closer would also close the print previews of later tests
        Dim closer = t.GetField("Closer", flags)
        CType(closer.GetValue(Nothing), Timer).Stop()
        closer.SetValue(Nothing, Nothing)
        Dialogs.MessagesOf(Sub() CompAnalOutputForm.CompDesignButton.PerformClick())
        Application.DoEvents()
        ' the next span screen is the main screen's own again
        SpanInformationForm.Dispose()
        SpanInformationForm = JalroLia.My.MyProject.Forms.SpanInformation
        Return CompAnalOutputForm
    End Function

    <Fact>
    Public Sub CompositeAuditAndSummaries_LandOnThePrinter()
        Dim f = CompositeDesign()
        Dim audit = PrintedText(Sub() f.toolAudit.PerformClick())
        Assert.Contains("COMPOSITE SLAB ANALYSIS AND DESIGN RESULTS", audit)
        Assert.Matches("Span length \(mm\) +3000 +3600 +3000", audit)
        Assert.Contains("Design for Vertical Shear", audit)
        Assert.Contains("END OF COMPOSITE SLAB DESIGN AUDIT TRAIL", audit)

        Dim withInput = PrintedText(Sub() f.ToolSummaryInput.PerformClick())
        Dim without = PrintedText(Sub() f.ToolSummaryNoInput.PerformClick())
        For Each t In {withInput, without}
            Assert.Contains("SUMMARY OF COMPOSITE SLAB DESIGN RESULTS", t)
            Assert.Matches("Centre to centre span length \(mm\) +3000 +3600 +3000", t)
            Assert.Contains("END OF COMPOSITE SLAB DESIGN SUMMARY", t)
        Next
        Assert.Contains("COMPOSITE SLAB DATA", withInput)
        Assert.DoesNotContain("COMPOSITE SLAB DATA", without)
    End Sub

    ' A design form that is made but hidden leaves the audit's wait window to the results screen.
    <Fact>
    Public Sub CompositeAudit_GoesOnWhileADesignFormIsHidden()
        Dim f = CompositeDesign()
        InitializeCompDesign = False
        CompDesignForm = New CompDesign
        Dim audit = PrintedText(Sub() f.toolAudit.PerformClick())
        CompDesignForm.Close() : CompDesignForm = Nothing
        Assert.Contains("END OF COMPOSITE SLAB DESIGN AUDIT TRAIL", audit)
    End Sub

    <Fact>
    Public Sub CompositeAuditFileForm_GoesOnPageByPageToTheEnd()
        CompositeDesign()
        CompAuditPrint = True : CompAuditComplete = False : SummaryPrint = False : FmwkAuditPrint = False
        PageNoAudit = 1 : PrintPageNo = 0 : ThisNewPage = False
        PrintLineFile = 10000
        Dim lines As New List(Of Integer)
        Do While Not CompAuditComplete And lines.Count < 40
            pdoc = New PrintDocument With {.PrintController = New PreviewPrintController}
            AddHandler pdoc.PrintPage, Sub(sender, e)
                                           SpanInputCheck.pdoc_PrintPage(sender, e)
                                           lines.Add(PrintLineFile)
                                       End Sub
            pdoc.Print()
        Loop
        CompAuditPrint = False
        MessageformForm.Close()
        Assert.True(CompAuditComplete)
        Assert.InRange(lines.Count, 4, 39)
        Assert.Equal(lines.Count, PrintPageNo)
        ' its own rows (10010), then its sections in order, ending past the fire section (15460)
        Assert.Equal(10010, lines.First())
        Assert.Contains(lines, Function(l) l >= 13000 And l <= 13300)
        Assert.Contains(lines, Function(l) l >= 14310 And l <= 14800)
        Assert.Contains(lines, Function(l) l >= 14810 And l <= 15200)
        Assert.Equal(15460, lines.Last())
        Assert.Equal(lines.OrderBy(Function(l) l).ToList(), lines)
    End Sub

    ' A page that fills right after a Mcr row of the deflection block goes on at the Ms row below
    ' it on the next page, not back at the block's heading.
    <Fact>
    Public Sub CompositeDeflectionFileRows_GoOnAfterAPageBreakBelowAnMcrRow()
        Dim printSlabDef = GetType(CompositeCalculations).GetMethod("PrintSlabDefASFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim spans = NoofSpans
        NoofSpans = 0
        For Each stopped As Integer In {14880, 14980}
            Using bmp As New Drawing.Bitmap(850, 1100), g = Drawing.Graphics.FromImage(bmp)
                PrinterMarginTop = 0 : Printerscaleheight = 1 : PrinterCurrentY = 100000 : ThisNewPage = False
                PrintLineFile = stopped
                printSlabDef.Invoke(Nothing, {New PrintDocument, New PrintPageEventArgs(g, New Drawing.Rectangle(0, 0, 850, 1100), New Drawing.Rectangle(0, 0, 850, 1100), Nothing)})
            End Using
            Assert.True(ThisNewPage)
            Assert.Equal(stopped + 10, PrintLineFile)
        Next
        NoofSpans = spans
    End Sub

End Class
