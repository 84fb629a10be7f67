' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm (not to be had here): prints the
' form's image through System.Drawing.Printing.

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits System.ComponentModel.Component
        Private mSettings As PrinterSettings

        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property DocumentName As String = "document"
        Public Property PrintFileName As String

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property PrinterSettings As PrinterSettings
            Get
                If mSettings Is Nothing Then mSettings = New PrinterSettings()
                Return mSettings
            End Get
            Set(value As PrinterSettings)
                mSettings = value
            End Set
        End Property

        ' Takes the form's client area as it is on screen and prints it on one page, fitted in the margins.
        Public Sub Print()
            Dim area As Rectangle = Form.RectangleToScreen(Form.ClientRectangle)
            Dim image As New Bitmap(area.Width, area.Height)
            Using g As Graphics = Graphics.FromImage(image)
                g.CopyFromScreen(area.Location, Point.Empty, area.Size)
            End Using
            Using doc As New PrintDocument()
                doc.DocumentName = DocumentName
                doc.PrinterSettings = PrinterSettings
                doc.DefaultPageSettings = CType(PrinterSettings.DefaultPageSettings.Clone(), PageSettings)
                ' A landscape page is made portrait here, with the paper's width and height
                ' swapped, which the PowerPacks PrintForm does not do; only this document's cloned
                ' page settings change, so PrinterSettings keeps its own Landscape value.
                Compatibility.VB6.PrintSupport.Turn(doc.DefaultPageSettings)
                AddHandler doc.PrintPage, Sub(s, e)
                                              Dim m As Rectangle = e.MarginBounds
                                              Dim k As Single = Math.Min(1.0F, Math.Min(m.Width / image.Width, m.Height / image.Height))
                                              e.Graphics.DrawImage(image, m.X, m.Y, image.Width * k, image.Height * k)
                                          End Sub
                Select Case PrintAction
                    Case PrintAction.PrintToPreview
                        Compatibility.VB6.PrintSupport.Preview(doc)
                    Case Else
                        PrinterSettings.PrintToFile = (PrintAction = PrintAction.PrintToFile)
                        If PrintAction = PrintAction.PrintToFile Then PrinterSettings.PrintFileName = PrintFileName
                        doc.PrintController = New StandardPrintController()
                        doc.Print()
                End Select
            End Using
            image.Dispose()
        End Sub
    End Class

End Namespace
