' Draws three schematic cross-section diagrams into the form's Picture1 box, and handles a button
' that puts a captured image into Picture2. Each drawing method builds a new bitmap the size of
' Picture1, frames it with DrawGraphicArea, installs it as Picture1.Image and disposes the
' previous image. It then draws lines and labels on that bitmap in a fixed logical space of 11715
' by 2355 units, scaled to the box's pixels. The three layouts share the flange, support and
' centreline geometry. They differ in how far the tubes extend, which side of the centreline the
' dimension ticks sit on, and which way the reference arrows point. All four methods write labels
' through the class-level msg string and send errors to an identical found handler.
Partial Public Class SpanInformation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the layout with tubes on both sides of the centreline, the marker X, dimension ticks
    ''' from the centreline out to 4600 on its right, and one reference arrow pointing right.
    ''' </summary>
    Private Sub DrawIntLeft()

        ' set up the image picture box
        Dim btmBild As New Bitmap(Picture1.Width, Picture1.Height)
        Dim bitGraph As Graphics = Graphics.FromImage(btmBild)
        Dim p As New Pen(Brushes.Blue, 1)
        ' The rectangle stops at Width-1 and Height-1, which are the last pixel indices of the
        ' bitmap on each axis.
        Dim rect As New Rectangle(0, 0, btmBild.Width - 1, btmBild.Height - 1)

        ' Runs before any line is drawn, so every line and label below lands on top of whatever it
        ' paints inside rect.
        DrawGraphicArea(bitGraph, rect)

        ' The new bitmap is assigned before the old image is disposed, so Picture1 never holds a
        ' disposed image; the Nothing check covers the first draw, when no image exists yet.
        Dim oldImage As Image = Picture1.Image
        Picture1.Image = btmBild
        If oldImage IsNot Nothing Then oldImage.Dispose()

        ' Declare and initiate variables
        Dim x1 As Integer = 0, y1 As Integer = 0
        Dim x2 As Integer = 0, y2 As Integer = 0
        Dim textFont As New System.Drawing.Font("MS Sans Serif", 8, FontStyle.Bold)
        Dim textSize As New SizeF
        Dim textX As Integer = 0, textY As Integer = 0


        ' Any runtime error raised from here on jumps to the found label at the end of the method.
        On Error GoTo found
        ' scale factors
        Dim xScale As Double = Picture1.Width / (11715)
        Dim yScale As Double = Picture1.Height / (2355)

        ' draw base structure

        p.Width = 2
        p.Color = Color.Black

        ' TOP WEB
        ' Top left sq tube
        x1 = 4600 * xScale
        y1 = 1000 * yScale
        x2 = 6400 * xScale
        y2 = 1000 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 1000 * yScale
        x2 = 4600 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 700 * yScale
        x2 = 6400 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)
        'long side
        x1 = 3800 * xScale
        y1 = 1000 * yScale
        x2 = 2000 * xScale
        y2 = 1000 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 1000 * yScale
        x2 = 3800 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 700 * yScale
        x2 = 2000 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' top flange of C
        p.Width = 2
        p.Color = Color.Red
        x1 = 4200 * xScale
        y1 = 1100 * yScale
        x2 = 3800 * xScale
        y2 = 1500 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 1500 * yScale
        x2 = 4600 * xScale
        y2 = 1500 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 1500 * yScale
        x2 = 4200 * xScale
        y2 = 1100 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' top of support
        p.Width = 3
        x1 = 3600 * xScale
        y1 = CInt(1050 * yScale)
        x2 = 4800 * xScale
        y2 = 1050 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' A thin black dashed pen draws the centreline at x 4200, from y 200 down to 2000.
        p.Width = 1
        p.DashStyle = Drawing2D.DashStyle.Dash
        p.Color = Color.Black
        ' centreline
        x1 = 4200 * xScale
        y1 = 200 * yScale
        x2 = 4200 * xScale
        y2 = CInt(2000 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' The dash style has to be reset here, or the dimension ticks below would also come out
        ' dashed.
        p.DashStyle = Drawing2D.DashStyle.Solid

        ' BOTTOM EDGE
        x1 = 4600 * xScale
        y1 = 500 * yScale
        x2 = 4200 * xScale
        y2 = CInt(500 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 300 * yScale
        x2 = 4600 * xScale
        y2 = CInt(700 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4200 * xScale
        y1 = 300 * yScale
        x2 = 4200 * xScale
        y2 = CInt(700 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 500 * yScale
        x2 = 4500 * xScale
        y2 = 400 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 500 * yScale
        x2 = CInt(4500 * xScale)
        y2 = 600 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4200 * xScale
        y1 = 500 * yScale
        x2 = 4300 * xScale
        y2 = 400 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = CInt(4200 * xScale)
        y1 = 500 * yScale
        x2 = 4300 * xScale
        y2 = 600 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' label edge of top of deck
        textX = 4350 * xScale : textY = 200 * yScale
        msg = "X"
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)
        textX = 4800 * xScale : textY = 400 * yScale
        msg = "Obsatra JalroLia® decking"
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)

        ' draw reference zone indicator
        p.Width = 2
        p.Color = Color.Blue
        x1 = 4200 * xScale
        x2 = 4200 * xScale
        y1 = 1800 * yScale
        y2 = 2200 * yScale

        DrawLine(bitGraph, p, x1, y1, x2, y2)

        p.Width = 3
        x1 = 4200 * xScale
        x2 = 4800 * xScale
        y1 = 2000 * yScale
        y2 = 2000 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4800 * xScale
        x2 = 4700 * xScale
        y1 = 2000 * yScale
        y2 = 1900 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4800 * xScale
        x2 = 4700 * xScale
        y1 = 2000 * yScale
        y2 = 2100 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        textX = 4900 * xScale : textY = 1900 * yScale
        msg = "Distance from support centreline"
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)
        ' btmBild is not disposed because it is now Picture1's image and must stay alive; only the
        ' drawing objects are released.
        textFont.Dispose()
        p.Dispose()
        bitGraph.Dispose()

        Exit Sub

found:
        ' ErrorToString turns the error number into its message text. A match with the cancel text
        ' ends the method quietly; any other error is shown, followed by the notice, and then
        ' SaveProject runs.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
    ''' <summary>
    ''' Draws the end-support layout: one continuous tube from 1600 to 4600, the marker Y, the same
    ''' dimension ticks as DrawIntLeft, and two arrows leaving the centreline, labelled -ve to the
    ''' left and +ve to the right.
    ''' </summary>
    Private Sub DrawEndRight()

        ' set up the image picture box
        Dim btmBild As New Bitmap(Picture1.Width, Picture1.Height)
        Dim bitGraph As Graphics = Graphics.FromImage(btmBild)
        Dim p As New Pen(Brushes.Blue, 1)
        Dim rect As New Rectangle(0, 0, btmBild.Width - 1, btmBild.Height - 1)

        DrawGraphicArea(bitGraph, rect)

        Dim oldImage As Image = Picture1.Image
        Picture1.Image = btmBild
        If oldImage IsNot Nothing Then oldImage.Dispose()


        ' Declare and initiate variables
        Dim x1 As Integer = 0, y1 As Integer = 0
        Dim x2 As Integer = 0, y2 As Integer = 0
        Dim textFont As New System.Drawing.Font("MS Sans Serif", 8, FontStyle.Bold)
        Dim textSize As New SizeF
        Dim textX As Integer = 0, textY As Integer = 0


        On Error GoTo found

        ' scale factors
        Dim xScale As Double = Picture1.Width / (11715)
        Dim yScale As Double = Picture1.Height / (2355)

        ' draw base structure
        p.Width = 2
        p.Color = Color.Black

        ' TOP WEB
        ' Top left sq tube
        x1 = 4600 * xScale
        y1 = 1000 * yScale
        x2 = 1600 * xScale
        y2 = 1000 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 1000 * yScale
        x2 = 4600 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 700 * yScale
        x2 = 1600 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' top flange of C
        p.Width = 2
        p.Color = Color.Red
        x1 = 4200 * xScale
        y1 = 1100 * yScale
        x2 = 3800 * xScale
        y2 = 1500 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 1500 * yScale
        x2 = 4600 * xScale
        y2 = 1500 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 1500 * yScale
        x2 = 4200 * xScale
        y2 = 1100 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' top of support
        p.Width = 3
        p.Color = Color.Red
        x1 = 3600 * xScale
        y1 = CInt(1050 * yScale)
        x2 = 4800 * xScale
        y2 = 1050 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        p.Width = 1
        p.DashStyle = Drawing2D.DashStyle.Dash
        p.Color = Color.Black
        ' centreline
        x1 = 4200 * xScale
        y1 = 200 * yScale
        x2 = 4200 * xScale
        y2 = CInt(2000 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' The dash style is reset so the dimension lines below are solid. They match DrawIntLeft,
        ' running from the centreline to 4600.
        p.DashStyle = Drawing2D.DashStyle.Solid

        ' BOTTOM EDGE
        x1 = 4600 * xScale
        y1 = 500 * yScale
        x2 = 4200 * xScale
        y2 = CInt(500 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 300 * yScale
        x2 = 4600 * xScale
        y2 = CInt(700 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4200 * xScale
        y1 = 300 * yScale
        x2 = 4200 * xScale
        y2 = CInt(700 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 500 * yScale
        x2 = 4500 * xScale
        y2 = 400 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 500 * yScale
        x2 = CInt(4500 * xScale)
        y2 = 600 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4200 * xScale
        y1 = 500 * yScale
        x2 = 4300 * xScale
        y2 = 400 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = CInt(4200 * xScale)
        y1 = 500 * yScale
        x2 = 4300 * xScale
        y2 = 600 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' label edge of top of deck
        Dim textFont1 As New Font(Picture1.Font.FontFamily.Name, Picture1.Font.Size, FontStyle.Bold)
        textX = 4350 * xScale : textY = 200 * yScale
        msg = "Y"
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)
        ' The decking label is placed at 1100, over the tube, because this layout draws no tube to
        ' the right of 4600.
        textX = 1100 * xScale : textY = 400 * yScale
        msg = "Obsatra JalroLia® decking"
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)

        ' draw reference zone indicators

        p.Width = 2
        p.Color = Color.Blue
        x1 = 4200 * xScale
        x2 = 4200 * xScale
        y1 = 1800 * yScale
        y2 = 2200 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' Both arrows share the centreline tick. This shaft runs right to 4800 and the next one
        ' runs left to 3600, and each gets its own two-line head.
        p.Width = 3
        p.Color = Color.Blue
        x1 = 4200 * xScale
        x2 = 4800 * xScale
        y1 = 2000 * yScale
        y2 = 2000 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' negative moment (-ve)
        x1 = 3600 * xScale
        x2 = 4200 * xScale
        y1 = 2000 * yScale
        y2 = 2000 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3600 * xScale
        x2 = 3700 * xScale
        y1 = 2000 * yScale
        y2 = 1900 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3600 * xScale
        x2 = 3700 * xScale
        y1 = 2000 * yScale
        y2 = 2100 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' positive moment (+ve)
        x1 = 4800 * xScale
        x2 = 4700 * xScale
        y1 = 2000 * yScale
        y2 = 1900 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4800 * xScale
        x2 = 4700 * xScale
        y1 = 2000 * yScale
        y2 = 2100 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' The -ve label sits at 3200, 400 units left of its arrow tip. The +ve label sits at 4900,
        ' 100 units right of its tip, matching the single caption in DrawIntLeft.
        textX = 3200 * xScale : textY = 1900 * yScale
        msg = "-ve"
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)

        textX = 4900 * xScale : textY = 1900 * yScale
        msg = "+ve"
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)
        textFont1.Dispose()
        textFont.Dispose()
        p.Dispose()
        bitGraph.Dispose()

        ' This is the only layout that forces Picture1 and the form to repaint and runs a garbage
        ' collection after drawing.
        Picture1.Refresh()
        Me.Refresh()
        System.GC.Collect()
        Exit Sub

found:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub
    ''' <summary>
    ''' Uses the same tubes as DrawIntLeft but mirrors the dimension and arrow about the centreline:
    ''' ticks run from 3800 to 4200, the marker Y sits at 3950, and the arrow points left with a
    ''' caption that ends at its tip.
    ''' </summary>
    Private Sub DrawIntRight()

        ' set up the image picture box
        Dim btmBild As New Bitmap(Picture1.Width, Picture1.Height)
        Dim bitGraph As Graphics = Graphics.FromImage(btmBild)
        Dim p As New Pen(Brushes.Blue, 1)
        Dim rect As New Rectangle(0, 0, btmBild.Width - 1, btmBild.Height - 1)

        DrawGraphicArea(bitGraph, rect)

        Dim oldImage As Image = Picture1.Image
        Picture1.Image = btmBild
        If oldImage IsNot Nothing Then oldImage.Dispose()

        ' Declare and initiate variables
        Dim x1 As Integer = 0, y1 As Integer = 0
        Dim x2 As Integer = 0, y2 As Integer = 0
        Dim textFont As New System.Drawing.Font("MS Sans Serif", 8, FontStyle.Bold)
        Dim textSize As New SizeF
        Dim textX As Integer = 0, textY As Integer = 0


        On Error GoTo found

        ' scale factors
        Dim xScale As Double = Picture1.Width / (11715)
        Dim yScale As Double = Picture1.Height / (2355)

        ' draw base structure
        p.Width = 2
        p.Color = Color.Black

        ' TOP WEB
        ' Top left sq tube
        x1 = 4600 * xScale
        y1 = 1000 * yScale
        x2 = 6400 * xScale
        y2 = 1000 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 1000 * yScale
        x2 = 4600 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 700 * yScale
        x2 = 6400 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        'long side
        x1 = 3800 * xScale
        y1 = 1000 * yScale
        x2 = 2000 * xScale
        y2 = 1000 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 1000 * yScale
        x2 = 3800 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 700 * yScale
        x2 = 2000 * xScale
        y2 = 700 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' top flange of C
        p.Width = 2
        p.Color = Color.Red
        x1 = 4200 * xScale
        y1 = 1100 * yScale
        x2 = 3800 * xScale
        y2 = 1500 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 1500 * yScale
        x2 = 4600 * xScale
        y2 = 1500 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4600 * xScale
        y1 = 1500 * yScale
        x2 = 4200 * xScale
        y2 = 1100 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' top of support
        p.Width = 3
        x1 = 3600 * xScale
        y1 = CInt(1050 * yScale)
        x2 = 4800 * xScale
        y2 = 1050 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        p.Width = 1
        p.Color = Color.Black
        p.DashStyle = Drawing2D.DashStyle.Dash
        ' centreline
        x1 = 4200 * xScale
        y1 = 200 * yScale
        x2 = 4200 * xScale
        y2 = CInt(2000 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        p.DashStyle = Drawing2D.DashStyle.Solid

        ' BOTTOM EDGE
        x1 = 3800 * xScale
        y1 = 500 * yScale
        x2 = 4200 * xScale
        y2 = CInt(500 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 300 * yScale
        x2 = 3800 * xScale
        y2 = CInt(700 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4200 * xScale
        y1 = 300 * yScale
        x2 = 4200 * xScale
        y2 = CInt(700 * yScale)
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 500 * yScale
        x2 = 3900 * xScale
        y2 = 400 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3800 * xScale
        y1 = 500 * yScale
        x2 = CInt(3900 * xScale)
        y2 = 600 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4200 * xScale
        y1 = 500 * yScale
        x2 = 4100 * xScale
        y2 = 400 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 4200 * xScale
        y1 = 500 * yScale
        x2 = 4100 * xScale
        y2 = 600 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' label edge of top of deck
        textX = 3950 * xScale : textY = 200 * yScale
        msg = "Y"
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)
        ' The decking label is at 1100 here, over the left tube, rather than at 4800 as in
        ' DrawIntLeft.
        textX = 1100 * xScale : textY = 400 * yScale
        msg = "Obsatra JalroLia® decking"
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)

        ' draw reference zone indicator

        p.Width = 2
        p.Color = Color.Blue
        x1 = 4200 * xScale
        x2 = 4200 * xScale
        y1 = 1800 * yScale
        y2 = 2200 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' The shaft runs from the centreline left to 3600, and the two following diagonals form a
        ' head there that points left.
        p.Width = 3
        x1 = 4200 * xScale
        x2 = 3600 * xScale
        y1 = 2000 * yScale
        y2 = 2000 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3600 * xScale
        x2 = 3700 * xScale
        y1 = 2000 * yScale
        y2 = 1900 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        x1 = 3600 * xScale
        x2 = 3700 * xScale
        y1 = 2000 * yScale
        y2 = 2100 * yScale
        DrawLine(bitGraph, p, x1, y1, x2, y2)

        ' The caption has to end near the arrow tip rather than start there, so its measured width
        ' is subtracted from x 3500. For example, at xScale 0.04 the start is 140, and a caption
        ' measured at 100 pixels moves it to 40.
        textX = 3500 * xScale : textY = 1900 * yScale
        msg = "Distance from support centreline"
        ' textFont1 has the same family, size and style as textFont, which draws the caption, so
        ' the measured width matches the drawn text.
        Dim textFont1 As New Font("MS Sans Serif", 8, FontStyle.Bold)
        Dim textSize1 As New SizeF

        textSize1 = bitGraph.MeasureString(msg, textFont1)
        ' MeasureString returns a Single; CInt rounds the shifted position to a whole pixel.
        textX = CInt(textX - textSize1.Width)
        Call DrawStringMethod(bitGraph, msg, textFont, Brushes.Black, textX, textY)
        textFont1.Dispose()
        textFont.Dispose()
        p.Dispose()
        bitGraph.Dispose()

        Exit Sub

found:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

    ''' <summary>
    ''' Puts the image returned by CaptureClient for this form into Picture2. Errors go to the same
    ''' cancel-check and SaveProject handler used by the drawing methods.
    ''' </summary>
    Private Sub cmdCapture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCapture.Click
        On Error GoTo found
        Picture2.Image = CaptureClient(Me)
        Exit Sub
found:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

End Class
