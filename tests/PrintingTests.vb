Imports System.Drawing.Printing

' Jobs 12 (print a screen, print options) and 13 (reports), through the program's own routines.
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

    <Fact>
    Public Sub PrintOptionsKeepsTheChoicesAndCancelPrintsNothing()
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
        f.toolPreview.Checked = True
        f.buttonCancel.PerformClick()
        Assert.False(PrintOptionOK)
        ' what was clicked before Cancel is kept, as the dialog's radios write through at once
        Assert.Equal(PrintAction.PrintToPreview, PrinterOptions.PrintAction)
    End Sub

    <Fact>
    Public Sub PrintOptionsChoosesTheBlocksToPrint()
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
        Assert.Equal(New Integer() {0, 1, 3, 0}, New Integer() {PrinterOptions.PrintSpans(0), PrinterOptions.PrintSpans(1), PrinterOptions.PrintSpans(2), PrinterOptions.PrintSpans(3)})
        Assert.Equal(30, SpanInputCheck.MaxSteps)

        f = NewOptions()
        f.listviewSpans.Items.Add(New ListViewItem("All") With {.Checked = True})
        f.listviewSpans.Items.Add(New ListViewItem("Block of spans 1"))
        f.buttonOk.PerformClick()
        Assert.Equal(1, PrinterOptions.PrintSpans(0))
        Assert.Equal(0, PrinterOptions.PrintSpans(1))
        Assert.Equal(45, SpanInputCheck.MaxSteps)
    End Sub

    <Fact>
    Public Sub PrintScreenPreviewsTheFormAndPutsItBack()
        Dim f As New Form With {.Tag = "Test screen", .Width = 500, .Height = 300}
        f.Controls.Add(New ToolStrip With {.Name = "ToolStrip1"})
        f.Controls.Add(New Label With {.Text = "span 1 = 4200 mm", .Location = New System.Drawing.Point(20, 60)})
        f.Show()
        Application.DoEvents()
        Assert.True(ClosePreviewWhenShown(Sub() Printing.Print(f)))
        Assert.Equal(500, f.Width)
        Assert.True(f.Controls("ToolStrip1").Visible)
        Assert.Null(f.Controls("printTitle"))
        f.Close()
    End Sub

    ' The Printer reports break pages at 90 on the 0-100 scale: footer, new page, header.
    <Fact>
    Public Sub ReportPageBreaksNearTheFoot()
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

End Class
