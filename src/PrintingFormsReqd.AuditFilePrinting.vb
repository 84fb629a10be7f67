Imports System.Drawing.Printing
Partial Module PrintingFormsReqd


    Public Sub CheckPageNewCompositeFile(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        On Error GoTo ErrHand

            ' The page is full once Y reaches the top margin plus 100 scale-height units, less one
            ' bold line height; margin 10, scale 2.5, bold 4 gives 256.
            If PrinterCurrentY >= PrinterMarginTop + (100 * Printerscaleheight) - thisboldheight Then
                ThisNewPage = True
                Call PrintingFooterPageNoFile(sender, e)

            Else
                ' Room remains, so the next line starts at the left margin.
                PrinterCurrentX = PrinterMarginLeft
                ThisNewPage = False
            End If

        Exit Sub

ErrHand:
        ' A user cancel is ignored; any other error is shown and the project saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then

        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

    ' The audit trails' page-by-page forms (PrintingFmwkAuditFormsFile, PrintingCompSlabAuditFile) print
    ' the rows of their Printer-based twins with these: every PrintPage call runs the rows from the
    ' start and draws only from page check AuditFileResume on, where the last page stopped. X is in the
    ' twins' 0-100 scale, as Printer.CurrentX.
    Public AuditFileLine, AuditFileResume As Integer
    Public AuditFileBold, AuditFileUnderline As Boolean
    Public AuditFileSize As Single = 10
    Dim AuditFileTop As Single

    Public Sub AuditFileStart()
        AuditFileLine = 0
        AuditFileTop = PrinterCurrentY
        AuditFileBold = False : AuditFileUnderline = False : AuditFileSize = 10
    End Sub

    Private Function AuditFileFont() As Font
        Return New Font("Times New Roman", AuditFileSize, If(AuditFileBold, FontStyle.Bold, FontStyle.Regular) Or If(AuditFileUnderline, FontStyle.Underline, FontStyle.Regular))
    End Function

    Public Property AuditFileX As Single
        Get
            Return (PrinterCurrentX - PrinterMarginLeft) / Printerscalewidth
        End Get
        Set(value As Single)
            PrinterCurrentX = PrinterMarginLeft + value * Printerscalewidth
        End Set
    End Property

    Public Function AuditFileTextWidth(e As PrintPageEventArgs, text As Object) As Single
        Return e.Graphics.MeasureString(CStr(text), AuditFileFont(), PointF.Empty, StringFormat.GenericTypographic).Width / Printerscalewidth
    End Function

    Public Sub AuditFileWrite(e As PrintPageEventArgs, ParamArray args() As Object)
        Dim text As String = String.Concat(Array.ConvertAll(args, Function(a) CStr(a)))
        Dim f As Font = AuditFileFont()
        If AuditFileLine >= AuditFileResume Then e.Graphics.DrawString(text, f, Brushes.Black, PrinterCurrentX, PrinterCurrentY)
        PrinterCurrentX += e.Graphics.MeasureString(text, f, PointF.Empty, StringFormat.GenericTypographic).Width
    End Sub

    Public Sub AuditFilePrint(e As PrintPageEventArgs, ParamArray args() As Object)
        AuditFileWrite(e, args)
        ' rows passed over stay at the page's top, where the next drawn row or section starts
        If AuditFileLine >= AuditFileResume Then PrinterCurrentY += e.Graphics.MeasureString("1", AuditFileFont()).Height
        PrinterCurrentX = PrinterMarginLeft
    End Sub

    ' A twin's CheckPageNew: True when the page is full (footer printed, ThisNewPage set).
    Public Function AuditFilePageFull(sender As Object, e As PrintPageEventArgs) As Boolean
        AuditFileLine += 1
        If AuditFileLine < AuditFileResume Then Return False
        If AuditFileLine = AuditFileResume Then
            ' the rows of this page start here, below the header
            PrinterCurrentY = AuditFileTop
            PrinterCurrentX = PrinterMarginLeft
            Return False
        End If
        If CompAuditPrint Then CheckPageNewCompositeFile(sender, e) Else CheckPageNewFile(sender, e)
        If ThisNewPage Then AuditFileResume = AuditFileLine
        Return ThisNewPage
    End Function

    ' After a section with its own page-by-page form: True when it filled the page (the twin's rows
    ' wait until it is done), else the rows go on from here and PrintLineFile moves past it.
    Public Function AuditFileSectionDone(NextLine As Integer) As Boolean
        If ThisNewPage Then
            AuditFileResume = Integer.MaxValue
            Return True
        End If
        PrintLineFile = NextLine
        AuditFileResume = AuditFileLine
        Return False
    End Function

End Module
