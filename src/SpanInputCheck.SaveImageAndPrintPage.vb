' Runs report printing through a PrintDocument page handler and saves rendered preview pages as
' bitmap files. When ThisNewPage is False, pdoc_PrintPage first works out the landscape printable
' area and scale factors. When ThisNewPage is True, it first prints a header. It then passes the
' page to one section writer at a time: input data, then the formwork or composite audit, then the
' results summaries. Shared completion flags record which sections are finished. SaveImage reads
' the preview control's page images and writes one bmp per page into ProjectPath. It reports
' progress only while MessageformForm is still open.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Partial Module SpanInputCheck

    Sub SaveImage(sender As Object, e As System.Drawing.Printing.PrintEventArgs)
        ' Retrieve each page of the report and save as bmp image
        Dim Pages As PreviewPageInfo() = ppc.GetPreviewPageInfo()
        ' The bitmap is sized from the first page only, and every page is drawn into this one
        ' bitmap at that size.
        Dim PageHeight As Single = Pages(0).Image.Height
        Dim PageWidth As Single = Pages(0).Image.Width
        Dim img As New Bitmap(CInt(PageWidth), CInt(PageHeight),
                                  Drawing.Imaging.PixelFormat.Format32bppPArgb)
        For I As Integer = 0 To Pages.Length - 1
            If MessageformForm IsNot Nothing Then
                MessageformForm.lblSubMessage3.Visible = True
                ' The page number shown differs by mode: for summaries it is PrintPageNoFile + 1,
                ' which matches the file about to be saved. For audits it is PageNoAudit - 1.
                If FmwkAuditPrint = False And CompAuditPrint = False Then
                    MessageformForm.lblSubMessage3.Text = "Saving image of page " & PrintPageNoFile + 1
                ElseIf FmwkAuditPrint Or CompAuditPrint Then
                    MessageformForm.lblSubMessage3.Text = "Saving image of page " & PageNoAudit - 1
                End If

                MessageformForm.Refresh()
            End If

            ' Clearing to transparent before each draw stops pixels from an earlier page showing
            ' through the next one.
            img.SetResolution(300.0F, 300.0F)
            Dim graph As Graphics = Graphics.FromImage(img)
            graph.Clear(Color.Transparent)
            graph.DrawImage(Pages(I).Image, 0, 0, Pages(0).Image.Width, Pages(0).Image.Height)
            ' Set where to save the image using PrintPageNoFile
            If FmwkAuditPrint Or CompAuditPrint Then
                ' Audit file names use PageNoAudit - 1. This branch disposes the bitmap, the
                ' graphics object and the page image right after saving, then releases Pages.
                Dim save As String = IO.Path.Combine(ProjectPath, MainFileName & "Pg" & PageNoAudit - 1 & ".bmp")
                img.Save(save)
                img.Dispose()
                graph.Dispose()
                If img IsNot Nothing Then
                    img = Nothing
                End If
                If graph IsNot Nothing Then
                    graph = Nothing
                End If
                If Not (I < 0) Then
                    Pages(I).Image.Dispose()
                End If
                If Pages IsNot Nothing Then
                    Pages = Nothing
                End If
                GC.Collect()
            Else
                ' The counter is incremented before naming, so a counter of 0 gives MainFileName &
                ' "Pg1.bmp". This is the same counter that pdoc_PrintPage compares with
                ' ThisPrintPageFile.
                PrintPageNoFile = PrintPageNoFile + 1
                Dim save As String = IO.Path.Combine(ProjectPath, MainFileName & "Pg" & PrintPageNoFile & ".bmp")
                img.Save(save)
            End If
        Next
        Pages = Nothing
        pdoc.Dispose()
        GC.Collect()
        GC.Collect()
    End Sub
    Public Sub pdoc_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' In this procedure it determines if, depending on
        ' the page length, we need to start a new page.
        ' We know that a new page is necessary as the 
        ' ThisNewPage = True. If it is a new page then 
        ' certain procedures are called. If is is not, 
        ' then a line is printed and incremented.
        ' If End of page is reached, then ThisNewPage 
        ' is set to true, the page number incremented 
        ' and it goes to PrintingHeaderFile.
        ' Then tests to figure out which sub to call
        ' depending on if it the first, second etc
        ' page is being printed.
        If Not ThisNewPage Then
            ' Landscape is forced to True, so the block at 120 always replaces the portrait values
            ' computed just below.
            pdoc.DefaultPageSettings.Landscape = True
            With pdoc.DefaultPageSettings
                PrinterPageHeight = (pdoc.DefaultPageSettings.PaperSize.Height) - (pdoc.DefaultPageSettings.Margins.Top) - (pdoc.DefaultPageSettings.Margins.Bottom)
                PrinterPageWidth = (pdoc.DefaultPageSettings.PaperSize.Width) - (pdoc.DefaultPageSettings.Margins.Left) - (pdoc.DefaultPageSettings.Margins.Right)
                PrinterMarginTop = .Margins.Top
                PrinterMarginLeft = .Margins.Left
            End With
            If pdoc.DefaultPageSettings.Landscape Then
                With pdoc.DefaultPageSettings
                    ' PaperSize keeps its portrait dimensions whatever the orientation, so the
                    ' long side (Height) becomes the width. For example, 850x1100 paper with
                    ' margins of 100 gives a width of 900 and a height of 650.
                    PrinterPageWidth = (.PaperSize.Height) - (.Margins.Top) - (.Margins.Bottom)
                    PrinterPageHeight = (.PaperSize.Width) - (.Margins.Left) - (.Margins.Right)
                    ' The margins are swapped in the same way to match the rotated page.
                    PrinterMarginTop = .Margins.Left
                    PrinterMarginLeft = .Margins.Top
                End With
            End If
            ' Each scale is one hundredth of the printable size; with the example above,
            ' Printerscalewidth is 9 and Printerscaleheight is 6.5.
            Printerscalewidth = PrinterPageWidth / 100
            Printerscaleheight = PrinterPageHeight / 100
            If SummaryPrint = True And MessageformForm IsNot Nothing Then
                MessageformForm.lblSubMessage.Text = "Generating input data ....."
                MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                thisstep = thisstep + 1
                MessageformForm.Refresh()
            End If
        ElseIf ThisNewPage Then
            ' ThisNewPage is reset before the header prints. SummaryPrint is checked first, and
            ' both audit modes share the header with supports.
            ThisNewPage = False
            If SummaryPrint = True Then
                PrintingFormsReqd.PrintingHeaderFile(sender, e)
            ElseIf FmwkAuditPrint = True Then
                PrintingFormsReqd.PrintingHeaderwithSupportsFile(sender, e)
            ElseIf CompAuditPrint = True Then
                PrintingFormsReqd.PrintingHeaderwithSupportsFile(sender, e)
            End If
        End If
        ' Every section follows the same pattern. If the writer sets ThisNewPage, the page ends.
        ' If PrintPageNoFile is still below ThisPrintPageFile, the handler exits without marking
        ' the section complete, so the same writer is called again on the next call. Otherwise the
        ' section is marked complete and printing falls through to the next section on this page.
        If SummaryPrint = True Then
            If InputDataComplete = False Then
                PrintingFormsReqd.PrintingInputDataFile(sender, e)
                If ThisNewPage = True Then
                    e.HasMorePages = False
                    Exit Sub
                ElseIf PrintPageNoFile < ThisPrintPageFile Then
                    Exit Sub
                Else
                    InputDataComplete = True
                End If
            End If
        End If
        If FmwkAuditPrint = True Then
            If FmwkAuditComplete = False Then
                PrintingFormsReqd.ChoosingFmwkAuditFormsFile(sender, e)
                If ThisNewPage = True Then
                    e.HasMorePages = False
                    Exit Sub
                ElseIf PrintPageNoFile < ThisPrintPageFile Then
                    Exit Sub
                Else
                    FmwkAuditComplete = True
                    If MessageformForm IsNot Nothing Then
                        MessageformForm.lblSubMessage.Text = "Generating formwork audit results ....."
                        MessageformForm.lblSubMessage2.Text = "Please wait while pages are prepared "
                    End If
                End If
            End If
        ElseIf CompAuditPrint = True Then
            If CompAuditComplete = False Then
                Dim sldgo As Boolean = True
                ' sldgo is set to False inside the loop, so the body runs exactly once.
                Do
                    CompositeCalculations.PrintingCompSlabAuditFile(sender, e)
                    sldgo = False
                Loop While sldgo
                If ThisNewPage = True Then
                    e.HasMorePages = False
                    Exit Sub
                ElseIf PrintPageNoFile < ThisPrintPageFile Then
                    Exit Sub
                Else
                    CompAuditComplete = True
                    If MessageformForm IsNot Nothing Then
                        MessageformForm.lblSubMessage.Text = "Generating composite design audit results ....."
                        MessageformForm.lblSubMessage2.Text = "Please wait while pages are prepared "
                    End If
                End If
            End If
        End If
        ' Results print only when PrintOptionOK and SummaryPrint are both True. Because of the
        ' ElseIf, the composite summary starts only on a call where FmwkSummaryComplete was
        ' already True on entry. So finishing the formwork summary never starts the composite
        ' summary on the same page.
        If PrintOptionOK Then
            If SummaryPrint = True Then
                If FmwkSummaryComplete = False Then
                    ' FirstTitle is cleared here and also tested by the composite branch. That
                    ' branch's progress message therefore appears only if FirstTitle is True again
                    ' when it runs.
                    If FirstTitle = True And MessageformForm IsNot Nothing Then
                        MessageformForm.lblSubMessage.Text = "Generating formwork design results ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        thisstep = thisstep + 1
                        MessageformForm.Refresh()
                        FirstTitle = False
                    End If
                    FormworkCalculations.PrintFmwkResultsSummaryFile(sender, e)

                    If ThisNewPage = True Then
                        e.HasMorePages = False
                        Exit Sub
                    ElseIf PrintPageNoFile < ThisPrintPageFile Then
                        Exit Sub
                    Else
                        FmwkSummaryComplete = True
                    End If
                ElseIf CompSummaryComplete = False Then
                    If FirstTitle = True And MessageformForm IsNot Nothing Then
                        MessageformForm.lblSubMessage.Text = "Generating composite design results ....."
                        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                        thisstep = thisstep + 1
                        MessageformForm.Refresh()
                        FirstTitle = False
                    Else
                    End If
                    CompositeCalculations.PrintCompResultsSummaryFile(sender, e)
                    If ThisNewPage = True Then
                        e.HasMorePages = False
                        Exit Sub
                    ElseIf PrintPageNoFile < ThisPrintPageFile Then
                        Exit Sub
                    Else
                        CompSummaryComplete = True
                    End If

                End If
            End If
        End If
        ' This line is reached when no section ended the page early, that is, every active section
        ' is complete or was skipped.
        e.HasMorePages = False
    End Sub

End Module
