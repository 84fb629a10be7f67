' Renders a fixed end-elevation sketch into Picture1, and also provides a helper that posts a
' message to the form's text boxes. DrawEndLeft builds a new bitmap the size of Picture1 and
' passes it to DrawGraphicArea for the background. It then installs the bitmap as the picture's
' image and draws lines and labels through DrawLine and DrawStringMethod, using one pen whose
' width, colour and dash style change between sections. Coordinates are written in a fixed 11715
' by 2355 design space and scaled to the control's current size. On failure it releases the
' drawing objects, reports the error unless it is a cancel, and calls SaveProject.
Imports System.Drawing.Drawing2D

Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that handlers in this class can attach to these dialogs with Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents SavingProjectsOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents SavingProjectsSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents SavingProjectsPrint As System.Windows.Forms.PrintDialog
    Public WithEvents SavingProjectsColor As System.Windows.Forms.ColorDialog
    Public WithEvents SavingProjectsFont As System.Windows.Forms.FontDialog
    Private Sub ToolExit_DisplayStyleChanged(sender As Object, e As EventArgs) Handles ToolExit.DisplayStyleChanged

    End Sub

    ''' <summary>
    ''' Walks only the form's direct Controls collection, so text boxes nested inside panels or
    ''' group boxes are not reached; each match has message 514 posted to its window handle with
    ''' both parameters zero.
    ''' </summary>
    Private Sub ForceMouseUp()
        Dim ctl As Control
        For Each ctl In Controls
            If TypeOf ctl Is TextBox Then
                POSTMESSAGE(ctl.Handle.ToInt32, 514, 0, 0)
            End If
        Next
    End Sub

    Private Sub DrawEndLeft()

        Dim shadeimage As New Bitmap(Me.Picture1.Width, Picture1.Height)
        Dim g As Graphics = Graphics.FromImage(shadeimage)
        Dim pen As New Pen(Brushes.Blue, 1.0F)
        ' The rectangle is one pixel smaller than the bitmap in each direction so that an outline
        ' drawn on its edges stays inside the image.
        Dim printrect As New Rectangle(0, 0, shadeimage.Width - 1, shadeimage.Height - 1)


        DrawGraphicArea(g, printrect)

        ' The new bitmap is installed before the old one is disposed, so Picture1 never holds a
        ' disposed image; drawing continues on g afterwards because g still targets the same
        ' bitmap object.
        Dim oldimage As Image = Picture1.Image
        Picture1.Image = shadeimage
        If oldimage IsNot Nothing Then oldimage.Dispose()

        Dim x1 As Integer = 0
        Dim y1 As Integer = 0
        Dim x2 As Integer = 0
        Dim y2 As Integer = 0
        Dim f As New Font("MS Sans Serif", 8, FontStyle.Bold)

        Dim stringSize As New SizeF

        Dim stringwidth As Integer = 0
        Dim stringheight As Integer = 0


        Dim scalex As Double
        Dim scaley As Double

        ' Set only after the bitmap, pen and font exist, so a failure while creating them is not
        ' routed to err_handler.
        On Error GoTo err_handler

        ' Maps the 11715 by 2355 design space onto the control. For a 468 by 471 picture, scalex
        ' is 0.04 and scaley is 0.2, so the point (3800, 1000) lands at pixel (152, 200);
        ' assigning each Double product to an Integer rounds it to the nearest whole pixel.
        scalex = Me.Picture1.Width / 11715.0#
        scaley = Me.Picture1.Height / 2355.0#

        ' The pen is reused for every segment, so each section depends on the width, colour and
        ' dash style left by the one before; reordering sections changes how they look.
        pen.Width = 2
        pen.Color = Color.Black
        'outline drawing in End A elevation
        x1 = 3800 * scalex
        y1 = 1000 * scaley
        x2 = 5800 * scalex
        y2 = 1000 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 3800 * scalex
        y1 = 1000 * scaley
        x2 = 3800 * scalex
        y2 = 700 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 3800 * scalex
        y1 = 700 * scaley
        x2 = 5800 * scalex
        y2 = 700 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        'flute rib drawing in End A elevation
        pen.Color = Color.Red

        x1 = 4200 * scalex
        y1 = 1100 * scaley
        x2 = 3800 * scalex
        y2 = 1500 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 3800 * scalex
        y1 = 1500 * scaley
        x2 = 4600 * scalex
        y2 = 1500 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 4600 * scalex
        y1 = 1500 * scaley
        x2 = 4200 * scalex
        y2 = 1100 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        ' Still red from the rib section, now thicker for the weld line.
        pen.Width = 3

        'welded into position representation in End A elevation
        x1 = 3600 * scalex
        y1 = 1050 * scaley
        x2 = 4800 * scalex
        y2 = 1050 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        pen.Width = 1

        'webs in End A elevation
        pen.DashStyle = DashStyle.Dash
        pen.Color = Color.Black

        x1 = 4200 * scalex
        y1 = 200 * scaley
        x2 = 4200 * scalex
        y2 = 2000 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        pen.DashStyle = DashStyle.Solid

        'purlins in End A elevation
        x1 = 3800 * scalex
        y1 = 500 * scaley
        x2 = 4200 * scalex
        y2 = 500 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 3800 * scalex
        y1 = 300 * scaley
        x2 = 3800 * scalex
        y2 = 700 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 4200 * scalex
        y1 = 300 * scaley
        x2 = 4200 * scalex
        y2 = 700 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        'strap bracing in End A elevation
        x1 = 3800 * scalex
        y1 = 500 * scaley
        x2 = 3900 * scalex
        y2 = 400 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 3800 * scalex
        y1 = 500 * scaley
        x2 = 3900 * scalex
        y2 = 600 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 4200 * scalex
        y1 = 500 * scaley
        x2 = 4100 * scalex
        y2 = 400 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 4200 * scalex
        y1 = 500 * scaley
        x2 = 4100 * scalex
        y2 = 600 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        'dimension label in End A elevation
        stringwidth = 3950 * scalex
        stringheight = 200 * scaley
        ' msg is declared outside this method and overwritten before each label, so only its value
        ' at each DrawStringMethod call matters.
        msg = "X"
        DrawStringMethod(g, msg, f, Brushes.Black, stringwidth, stringheight)

        'label for the End A elevation
        stringwidth = 4500 * scalex
        stringheight = 400 * scaley
        msg = "Obsatra JalroLia® decking"
        DrawStringMethod(g, msg, f, Brushes.Black, stringwidth, stringheight)

        'load arrows in End A elevation
        pen.Width = 2
        pen.Color = Color.Blue
        x1 = 4200 * scalex
        y1 = 1800 * scaley
        x2 = 4200 * scalex
        y2 = 2200 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        pen.Width = 3

        x1 = 4200 * scalex
        y1 = 2000 * scaley
        x2 = 4800 * scalex
        y2 = 2000 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 3600 * scalex
        y1 = 2000 * scaley
        x2 = 4200 * scalex
        y2 = 2000 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        'load arrow wing 1 in End A elevation.
        x1 = 3600 * scalex
        y1 = 2000 * scaley
        x2 = 3700 * scalex
        y2 = 1900 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 3600 * scalex
        y1 = 2000 * scaley
        x2 = 3700 * scalex
        y2 = 2100 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        'load arrow wing 2 in End A elevation.
        x1 = 4800 * scalex
        y1 = 2000 * scaley
        x2 = 4700 * scalex
        y2 = 1900 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        x1 = 4800 * scalex
        y1 = 2000 * scaley
        x2 = 4700 * scalex
        y2 = 2100 * scaley
        Call DrawLine(g, pen, x1, y1, x2, y2)

        'labels for load arrows in End A elevation ("+ve and -ve")
        stringwidth = 3200 * scalex
        stringheight = 1900 * scaley
        msg = "+ve"
        DrawStringMethod(g, msg, f, Brushes.Black, stringwidth, stringheight)

        stringwidth = 4900 * scalex
        stringheight = 1900 * scaley
        msg = "-ve"
        DrawStringMethod(g, msg, f, Brushes.Black, stringwidth, stringheight)

        ' Picture1 keeps shadeimage as its image, so only the graphics object, pen and font are
        ' released here.
        g.Dispose()
        pen.Dispose()
        f.Dispose()
        Exit Sub

err_handler:

        ' Same release as the normal path, since any step after On Error can jump here with these
        ' objects still open.
        g.Dispose()
        pen.Dispose()
        f.Dispose()

        ' Cancels are recognised by comparing the error message text, so they end the method
        ' silently without saving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub

        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        End If


        ' Reached only for errors other than the cancel case, after both message boxes are
        ' dismissed.
        Call SaveProject()


    End Sub

End Class
