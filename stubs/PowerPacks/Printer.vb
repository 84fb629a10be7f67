' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer (not to be had here):
' keeps what is put on each page and prints the pages through a PrintDocument.
' Positions are user units of the Scale* frame (twips until Scale* is set); the pages keep them in
' hundredths of an inch, the unit of a PrintPage's Graphics.

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    Public Enum PrinterObjectConstants As Short
        prPRORPortrait = 1
        prPRORLandscape = 2
    End Enum

    Public Class Printer
        Private Class PageItem
            Public Text As String, Font As Font
            Public X1, Y1, X2, Y2 As Single
            Public Color As Color, PenWidth As Single, Dashed, Box, Fill As Boolean
        End Class
        Private Class Page
            Public Landscape As Boolean
            Public Items As New List(Of PageItem)
        End Class

        Private ReadOnly mPages As New List(Of Page)
        Private mOpen As Page
        Private mPaper As Size
        Private mScaleLeft, mScaleTop, mScaleWidth, mScaleHeight As Single ' width 0: twips
        Private mFont As Font
        Private mFontName As String = "Arial"
        Private mFontSize As Single = 10
        Private mBold, mItalic, mUnderline As Boolean
        Private Shared ReadOnly Measure As Graphics = MakeMeasure()
        Private Shared ReadOnly Typographic As StringFormat = MakeFormat()

        Public Property CurrentX As Single
        Public Property CurrentY As Single
        Public Property Orientation As Short = PrinterObjectConstants.prPRORPortrait
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property Duplex As Duplex = Duplex.Default
        Public Property DrawWidth As Integer = 1
        Public Property DrawStyle As Integer

        Private Shared Function MakeMeasure() As Graphics
            Return Graphics.FromImage(New Bitmap(1, 1)) ' measures in its pixels (DpiX a inch)
        End Function

        Private Shared Function MakeFormat() As StringFormat
            Dim f As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
            f.FormatFlags = f.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            Return f
        End Function

        ' Paper size of the default printer in hundredths of an inch (A4 when there is none).
        Private ReadOnly Property Paper As Size
            Get
                If mPaper.IsEmpty Then
                    Try
                        Dim ps As PaperSize = New PrinterSettings().DefaultPageSettings.PaperSize
                        mPaper = New Size(ps.Width, ps.Height)
                    Catch
                        mPaper = New Size(827, 1169)
                    End Try
                End If
                Return mPaper
            End Get
        End Property

        ' Size of the page being written (or about to be), in hundredths of an inch.
        Private ReadOnly Property PageSize As SizeF
            Get
                Dim landscape As Boolean = If(mOpen Is Nothing, Orientation = PrinterObjectConstants.prPRORLandscape, mOpen.Landscape)
                If landscape Then Return New SizeF(Paper.Height, Paper.Width)
                Return New SizeF(Paper.Width, Paper.Height)
            End Get
        End Property

        Public ReadOnly Property PageWidth As Integer
            Get
                Return CInt(PageSize.Width * 14.4)
            End Get
        End Property

        Public ReadOnly Property PageHeight As Integer
            Get
                Return CInt(PageSize.Height * 14.4)
            End Get
        End Property

        Public Property ScaleLeft As Single
            Get
                Return mScaleLeft
            End Get
            Set(value As Single)
                mScaleLeft = value
            End Set
        End Property

        Public Property ScaleTop As Single
            Get
                Return mScaleTop
            End Get
            Set(value As Single)
                mScaleTop = value
            End Set
        End Property

        Public Property ScaleWidth As Single
            Get
                Return If(mScaleWidth = 0, PageWidth, mScaleWidth)
            End Get
            Set(value As Single)
                mScaleWidth = value
            End Set
        End Property

        Public Property ScaleHeight As Single
            Get
                Return If(mScaleHeight = 0, PageHeight, mScaleHeight)
            End Get
            Set(value As Single)
                mScaleHeight = value
            End Set
        End Property

        Public Property FontSize As Single
            Get
                Return mFontSize
            End Get
            Set(value As Single)
                mFontSize = value : mFont = Nothing
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return mBold
            End Get
            Set(value As Boolean)
                mBold = value : mFont = Nothing
            End Set
        End Property

        Public Property FontItalic As Boolean
            Get
                Return mItalic
            End Get
            Set(value As Boolean)
                mItalic = value : mFont = Nothing
            End Set
        End Property

        Public Property FontUnderline As Boolean
            Get
                Return mUnderline
            End Get
            Set(value As Boolean)
                mUnderline = value : mFont = Nothing
            End Set
        End Property

        Private ReadOnly Property CurrentFont As Font
            Get
                If mFont Is Nothing Then
                    Dim style As FontStyle = If(mBold, FontStyle.Bold, 0) Or If(mItalic, FontStyle.Italic, 0) Or If(mUnderline, FontStyle.Underline, 0)
                    mFont = New Font(mFontName, mFontSize, style, GraphicsUnit.Point)
                End If
                Return mFont
            End Get
        End Property

        ' user units -> hundredths of an inch on the page
        Private Function DevX(x As Single) As Single
            Return (x - ScaleLeft) * PageSize.Width / ScaleWidth
        End Function

        Private Function DevY(y As Single) As Single
            Return (y - ScaleTop) * PageSize.Height / ScaleHeight
        End Function

        Public Function TextWidth(text As String) As Single
            Dim w As Single = 0
            For Each part As String In If(text, "").Split(ControlChars.Lf)
                w = Math.Max(w, Width(part.TrimEnd(ControlChars.Cr), CurrentFont))
            Next
            Return w * ScaleWidth / PageSize.Width
        End Function

        ' Width in hundredths of an inch, measured ten times as large (the screen's whole pixels
        ' would round each letter), with a full stop after it and less the stop, so trailing spaces
        ' count.
        Private Shared Function Width(text As String, font As Font) As Single
            Using big As New Font(font.FontFamily, font.SizeInPoints * 10, font.Style, GraphicsUnit.Point)
                Dim w As Single = Measure.MeasureString(text & ".", big, PointF.Empty, Typographic).Width - Measure.MeasureString(".", big, PointF.Empty, Typographic).Width
                Return w / 10 * 100 / Measure.DpiX
            End Using
        End Function

        Public Function TextHeight(text As String) As Single
            Dim lines As Integer = If(text, "").Split(ControlChars.Lf).Length
            Return lines * CurrentFont.GetHeight(Measure) * 100 / Measure.DpiY * ScaleHeight / PageSize.Height
        End Function

        Private Sub Add(item As PageItem)
            If mOpen Is Nothing Then
                mOpen = New Page With {.Landscape = (Orientation = PrinterObjectConstants.prPRORLandscape)}
                mPages.Add(mOpen)
            End If
            mOpen.Items.Add(item)
        End Sub

        ' Writes the arguments one after the other at CurrentX/CurrentY and leaves CurrentX after them.
        Public Sub Write(ParamArray args() As Object)
            Dim text As String = String.Concat(Array.ConvertAll(args, Function(a) CStr(a)))
            If text = "" Then Return
            Add(New PageItem With {.Text = text, .Font = CurrentFont, .X1 = DevX(CurrentX), .Y1 = DevY(CurrentY), .Color = Color.Black})
            CurrentX += TextWidth(text)
        End Sub

        ' As Write, then goes to the start of the next line.
        Public Sub Print(ParamArray args() As Object)
            Write(args)
            CurrentX = ScaleLeft
            CurrentY += TextHeight("")
        End Sub

        ' Line from the current position.
        Public Sub Line(x2 As Single, y2 As Single)
            Line(CurrentX, CurrentY, x2, y2)
        End Sub

        Public Sub Line(x1 As Single, y1 As Single, x2 As Single, y2 As Single, Optional color As Integer = -1, Optional box As Boolean = False, Optional fill As Boolean = False)
            Add(New PageItem With {.X1 = DevX(x1), .Y1 = DevY(y1), .X2 = DevX(x2), .Y2 = DevY(y2),
                .Color = If(color = -1, Drawing.Color.Black, ColorTranslator.FromOle(color)),
                .PenWidth = DrawWidth / 3.0F, .Dashed = DrawStyle <> 0 And DrawWidth <= 1, .Box = box, .Fill = fill})
            CurrentX = x2 : CurrentY = y2
        End Sub

        Public Sub NewPage()
            If mOpen Is Nothing Then Add(New PageItem With {.Text = ""})
            mOpen = Nothing
            CurrentX = ScaleLeft : CurrentY = ScaleTop
        End Sub

        ' Drops the document.
        Public Sub KillDoc()
            mPages.Clear()
            mOpen = Nothing
            CurrentX = ScaleLeft : CurrentY = ScaleTop
        End Sub

        ' Sends the pages to the preview or the printer, as PrintAction says, then starts afresh.
        Public Sub EndDoc()
            Dim pages As Page() = mPages.ToArray()
            KillDoc()
            If pages.Length = 0 Then Return
            Dim index As Integer = 0
            Dim preview As Boolean = (PrintAction = PrintAction.PrintToPreview)
            Using doc As New PrintDocument()
                doc.DocumentName = "Printer document"
                If Duplex <> Duplex.Default Then doc.PrinterSettings.Duplex = Duplex
                doc.DefaultPageSettings.Landscape = pages(0).Landscape
                PrintSupport.Turn(doc.DefaultPageSettings)
                AddHandler doc.BeginPrint, Sub(s, e) index = 0
                AddHandler doc.PrintPage, Sub(s, e)
                                              DrawPage(pages(index), e.Graphics, doc.PrintController.IsPreview)
                                              index += 1
                                              e.HasMorePages = index < pages.Length
                                          End Sub
                If preview Then
                    PrintSupport.Preview(doc)
                Else
                    doc.PrinterSettings.PrintToFile = (PrintAction = PrintAction.PrintToFile)
                    doc.PrintController = New StandardPrintController()
                    doc.Print()
                End If
            End Using
        End Sub

        ' The printer gets points: Mono's printer Graphics puts text where it belongs only in that
        ' unit, and sizes its letters for 96 dots an inch. The preview keeps hundredths of an inch.
        Private Shared Sub DrawPage(page As Page, g As Graphics, preview As Boolean)
            Dim k As Single = If(preview, 1, 0.72F) ' hundredths of an inch to points
            Dim fontScale As Single = If(preview OrElse Type.GetType("Mono.Runtime") Is Nothing, 1, 0.75F)
            Dim big As Single = If(preview, 1, 10)
            If Not preview Then g.PageUnit = GraphicsUnit.Point
            For Each it As PageItem In page.Items
                If it.Text IsNot Nothing Then
                    If it.Text = "" Then Continue For
                    ' on the printer drawn ten times as large and scaled down, as small letters are
                    ' spaced in whole pixels; the underline, which Mono would not scale, drawn apart
                    Dim style As FontStyle = If(preview, it.Font.Style, it.Font.Style And Not FontStyle.Underline)
                    Using f As New Font(it.Font.FontFamily, it.Font.SizeInPoints * fontScale * big, style, GraphicsUnit.Point)
                        g.ScaleTransform(1 / big, 1 / big)
                        g.DrawString(it.Text, f, Brushes.Black, it.X1 * k * big, it.Y1 * k * big)
                        g.ResetTransform()
                    End Using
                    If style <> it.Font.Style Then
                        Dim em As Single = it.Font.SizeInPoints * 100 / 72 ' hundredths of an inch
                        Using pen As New Pen(Color.Black, em * 0.07F * k)
                            g.DrawLine(pen, it.X1 * k, (it.Y1 + em * 0.93F) * k, (it.X1 + Width(it.Text, it.Font)) * k, (it.Y1 + em * 0.93F) * k)
                        End Using
                    End If
                    Continue For
                End If
                Using pen As New Pen(it.Color, it.PenWidth * k)
                    If it.Dashed Then pen.DashStyle = Drawing2D.DashStyle.Dash
                    Dim r As New RectangleF(Math.Min(it.X1, it.X2) * k, Math.Min(it.Y1, it.Y2) * k, Math.Abs(it.X2 - it.X1) * k, Math.Abs(it.Y2 - it.Y1) * k)
                    If it.Fill Then
                        Using b As New SolidBrush(it.Color)
                            g.FillRectangle(b, r)
                        End Using
                    ElseIf it.Box Then
                        g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                    Else
                        g.DrawLine(pen, it.X1 * k, it.Y1 * k, it.X2 * k, it.Y2 * k)
                    End If
                End Using
            Next
        End Sub
    End Class

    Friend Module PrintSupport
        ' Under Mono a landscape page comes out wrong (a portrait sheet in the preview; on the
        ' printer every page after the first turned again): the paper is turned instead.
        Friend Sub Turn(ps As PageSettings)
            If Not ps.Landscape Then Return
            Dim paper As PaperSize = ps.PaperSize
            ps.PaperSize = New PaperSize(paper.PaperName, paper.Height, paper.Width)
            ps.Landscape = False
        End Sub

        ' The print preview. Mono's preview has a print button that prints nothing: here it prints
        ' the document on the printer.
        Friend Sub Preview(doc As PrintDocument)
            Using dlg As New PrintPreviewDialog()
                dlg.Text = "Print preview"
                dlg.Document = doc
                If Type.GetType("Mono.Runtime") IsNot Nothing Then
                    For Each bar As ToolBar In dlg.Controls.OfType(Of ToolBar)()
                        AddHandler bar.ButtonClick, Sub(s, e)
                                                        If e.Button IsNot bar.Buttons(0) Then Return
                                                        doc.PrintController = New StandardPrintController()
                                                        doc.Print()
                                                    End Sub
                    Next
                End If
                dlg.ShowDialog()
            End Using
        End Sub
    End Module

End Namespace
