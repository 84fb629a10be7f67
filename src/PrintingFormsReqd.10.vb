Imports System.Drawing.Printing
Partial Module PrintingFormsReqd


    Public Sub CheckPageNewCompositeFile(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        On Error GoTo ErrHand

        With SpanInputCheck
            ' The page is full once Y reaches the top margin plus 100 scale-height units, less one
            ' bold line height; margin 10, scale 2.5, bold 4 gives 256.
            If .PrinterCurrentY >= .PrinterMarginTop + (100 * .Printerscaleheight) - thisboldheight Then
                .ThisNewPage = True
                Call PrintingFooterPageNoFile(sender, e)

            Else
                ' Room remains, so the next line starts at the left margin.
                .PrinterCurrentX = .PrinterMarginLeft
                .ThisNewPage = False
            End If
        End With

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

End Module
