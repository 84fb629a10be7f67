Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Module PrintingFormsReqd


    ' Errors ###############################
    ' non English versions of Windows return a different string as a result of an error message
    ' this effects screen shots as they use error handling to go over type mismatche

    ' to bypass this error we can use the error to string function instead of the word cancelled

#Region "Printing Reqd"




    ''' <summary>
    ''' This record is passed by reference to native code, so its field order and widths must not
    ''' change. Five 4-byte fields make Len(Pic) 20.
    ''' </summary>
    Private Structure PicBmp
        Dim Size As Integer
        Dim Type As Integer
        Dim hBmp As Integer
        Dim hPal As Integer
        Dim Reserved As Integer
    End Structure

    Private Structure GUID
        Dim Data1 As Integer
        Dim Data2 As Short
        Dim Data3 As Short
        ''' <summary>
        ''' VBFixedArray(7) gives bounds 0 to 7, which is eight bytes. Together with 4 + 2 + 2 bytes
        ''' above, that is the 16-byte GUID layout.
        ''' </summary>
        <VBFixedArray(7)> Dim Data4() As Byte
    End Structure

    Private Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure


    ' screen capture routine
    Function CreateBitmapPicture(ByVal hBmp As Integer, ByVal hPal As Integer) As Image
        On Error GoTo subvery_bad
        Const ObjTypeIPictureDisp = 1

        Dim iCreatePic As Int32
        Dim hInterimPic As Int32

        Dim blankimage As Image = Nothing

        Dim aGUID As GUID
        ReDim aGUID.Data4(7)

        aGUID.Data1 = &H20400
        aGUID.Data4(0) = &HC0
        aGUID.Data4(7) = &H46

        Dim Pic As PicBmp
        With Pic
            .Size = Len(Pic)
            .Type = ObjTypeIPictureDisp
            .hBmp = hBmp
            .hPal = hPal
        End With

        ' Create the pic
        hInterimPic = OleCreatePictureIndirect(Pic, aGUID, True, blankimage)

        Return blankimage

' When this handler runs, nothing is assigned to the result, so the caller gets Nothing back.
subvery_bad:
        'UPGRADE_WARNING: Err property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Select Case ErrorToString(Err.Number)
            ' A cancelled run ends quietly here, with no message and no save.
            Case "Cancel was selected."
            Case Else
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox(ErrorToString(Err.Number))
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                ' Any other error saves the project after the two messages, so the user's data is
                ' kept even when printing fails.
                SaveProject()
        End Select
    End Function

    ''' <summary>
    ''' The order is: get the window DC, make a memory DC and bitmap, select the bitmap in, BitBlt,
    ''' then select the previous object back. The second SelectObject returns the captured bitmap,
    ''' so it is released from the memory DC before that DC is deleted. 13369376 is the raster
    ''' operation code passed to BitBlt.
    ''' </summary>
    Function CaptureWindow(ByVal hWndSrc As Integer, ByVal Client As Boolean, ByVal LeftSrc As Integer, ByVal TopSrc As Integer, ByVal WidthSrc As Integer, ByVal HeightSrc As Integer) As Image
        On Error GoTo subVERY_bad
        Dim hDCMemory As Integer
        Dim hBmp As Integer
        Dim hBmpPrev As Integer
        Dim r As Integer
        Dim hDCSrc As Integer
        Dim hPal As Integer
        Dim hPalPrev As Integer

        'get the window's dc
        hDCSrc = GetDC(hWndSrc)

        'create a compatible dc
        hDCMemory = CreateCompatibleDC(hDCSrc)

        'create a bmp in memory to hold the result
        hBmp = CreateCompatibleBitmap(hDCSrc, WidthSrc, HeightSrc)

        'select hBmp into hDCMemory and store a ref
        hBmpPrev = SelectObject(hDCMemory, hBmp)

        'bitblt from the window dc to the memory dc
        r = BitBlt(hDCMemory, 0, 0, WidthSrc, HeightSrc, hDCSrc, LeftSrc, TopSrc, 13369376)

        'Restore hBmpPrev into hDCMemory
        hBmp = SelectObject(hDCMemory, hBmpPrev)

        'destroy the memory dc
        r = DeleteDC(hDCMemory)

        'release the window's hDC
        r = ReleaseDC(hWndSrc, hDCSrc)

        ' create the image
        Return CreateBitmapPicture(hBmp, hPal)

' As in the other handlers, an error leaves the result unassigned, so the caller receives Nothing.
subvery_bad:
        'UPGRADE_WARNING: Err property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Select Case ErrorToString(Err.Number)
            Case "Cancel was selected."
            Case Else
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox(ErrorToString(Err.Number))
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
        End Select

    End Function

    Function CaptureClient(ByRef frmSrc As Form) As Image
        On Error GoTo subVERY_bad

        CaptureClient = CaptureWindow(frmSrc.Handle.ToInt32, True, 0, 0, frmSrc.ClientSize.Width, frmSrc.ClientSize.Height)
        Exit Function

        ' error stuff
subVERY_bad:
        'UPGRADE_WARNING: Err property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Select Case ErrorToString(Err.Number)
            Case "Cancel was selected."
            Case Else
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox(ErrorToString(Err.Number))
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
        End Select
    End Function
    Sub PrintFormCentred(ByRef Prntr As Object, ByRef FormPic As Image)

    End Sub

    ' Old printing routine =========================================

    Sub PrintingForms()

    End Sub
    Sub PrintSpanInfoForm()

    End Sub
    Sub PrintingFmwkInfoForm()

    End Sub
    Sub PrintingCompSlabInfoForm()

    End Sub
    Sub PrintingPointLoadForm()

    End Sub
    Sub PrintingReoInfoForm()

    End Sub
    Sub PrintingFmwkAnalForm()
    End Sub
    Sub PrintingFmwkDesForms()
    End Sub


    Sub PrintingCompSlabAnalForm()
    End Sub
    Sub PrintingCompSlabDesForm()
    End Sub
    Sub PrintingCompSlabDesGraph()
    End Sub
    Sub PrinterSetup()
    End Sub


    ' End - old printing routine ========================================

    ' New printing routine ====================================

    ' Dimension statements

    Public PrinterXCoord As Single
    Public MsgStatus As String
    Dim DefaultLeft As Single
    Dim DefaultTop As Single
    Dim WidthScale As Single
    Dim HeightScale As Single
    Public PageNoAudit As Short
    Public PrintedForm As Short
    ''' <summary>
    ''' This field is initialised once, when the module is first used. A later change to UserName or
    ''' tCompanyName does not update it.
    ''' </summary>
    Public FooterLeft As String = "Licensed to " & UserName & " of " & tCompanyName
    Public FooterRight As String = "CHP Slab Version 3.0"
    Public HeaderLeft As String
    Public HeaderCentre As String
    Public HeaderRight As String
    Public FooterCentre As String
    Public PrintPageNo As Short
    Dim Num As Short ' these form control variables used as they are created temporarily here
    Public SaveFmwkAnal As Short
    ''' <summary>
    ''' Index 0 set to 1 means print every block. Indexes 1 to 10 flag single blocks, so block
    ''' numbers above 10 have no flag.
    ''' </summary>
    Public BlocksToBePrinted(10) As Short ' NoofBlocks
    Dim thisboldheight As Single

    ' end dimension statement
    ' ==========================================================================

    Sub ChoosingFormsFmwkAnalOutput()
        On Error GoTo subBadChoose

        XCount = 1
        ' If NoofBlocks is 0 or less, the loop never runs and nothing is printed.
        Do Until XCount > NoofBlocks
            ' A single-block job always prints, whatever the flags hold.
            If NoofBlocks = 1 Then
                PrintingFmwkAnalForm()
            Else
                ' With several blocks, a block prints when the print-all flag or its own flag is
                ' 1.
                If BlocksToBePrinted(0) = 1 Or BlocksToBePrinted(XCount) = 1 Then
                    PrintingFmwkAnalForm()
                End If
            End If

            XCount = XCount + 1
        Loop

        Exit Sub

subBadChoose:
        'UPGRADE_WARNING: Err property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Select Case ErrorToString(Err.Number)
            Case "Cancel was selected."
            Case Else
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox(ErrorToString(Err.Number))
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
        End Select

    End Sub


    Sub ChoosingFormsFmwkDes()

        On Error GoTo subBadChoose


        XCount = 1

        FormworkDesignForm.Close()

        FormworkDesignForm = Nothing

        Do Until XCount > NoofBlocks
            If NoofBlocks = 1 Then
                PrintingFmwkDesForms()
            Else
                ' Same rule as the analysis output: the print-all flag, or this block's own flag.
                If BlocksToBePrinted(0) = 1 Or BlocksToBePrinted(XCount) = 1 Then
                    PrintingFmwkDesForms()
                End If
            End If

            XCount = XCount + 1
        Loop

        Exit Sub

subBadChoose:
        'UPGRADE_WARNING: Err property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Select Case ErrorToString(Err.Number)
            Case "Cancel was selected."
            Case Else
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox(ErrorToString(Err.Number))
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                SaveProject()
        End Select
    End Sub

    Sub PrintDesTableII()

    End Sub

    ''' <summary>
    ''' Prints the input-data report: general settings, then a span table and a support table, then
    ''' the formwork and composite slab sections when they apply, and finally an end banner. An Exit
    ''' Sub on cancel skips every later section and the banner.
    ''' </summary>
    Sub PrintingInputData()
        '  Prints input data for spans
        ' requires safety check stuff at end as newpage routine takes over sometimes
        On Error GoTo subVeryBadInData
        ' set file size to 11 by 17
        ' 
        While Printer.Orientation = PrinterObjectConstants.prPRORPortrait
            ' Landscape is reassigned until the printer no longer reports portrait.
            Printer.Orientation = PrinterObjectConstants.prPRORLandscape

        End While

        ' set page audit
        PageNoAudit = 1

        ' Pending UI events are processed first, so a Cancel click can set ThisCancel before it is
        ' tested.
        System.Windows.Forms.Application.DoEvents()

        If ThisCancel = True Then Exit Sub

        ' update for user
        If MessageformForm Is Nothing Then GoTo skipStep
        'UPGRADE_WARNING: Couldn't resolve default property of object MessageformForm.lblSubMessage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        MessageformForm.lblSubMessage.Text = "Generating span data ...."
        'UPGRADE_WARNING: Couldn't resolve default property of object MessageformForm.lblSubMessage2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        'UPGRADE_WARNING: Couldn't resolve default property of object thisstep. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        thisstep = thisstep + 1
        'UPGRADE_WARNING: Couldn't resolve default property of object MessageformForm.Refresh. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        MessageformForm.Refresh()

' Without a message form, the progress step count is not advanced either.
skipStep:

        ' set default scales
        DefaultLeft = ((Printer.PageWidth - 100) / 2)
        DefaultTop = ((Printer.PageHeight - 100) / 2)
        ' NOTE:  All dimension values for printed output are in TWIPS
        With Printer
            ' DefaultLeft and DefaultTop above are computed before this rescale, so they are in
            ' the printer's original units. From here on both axes run from 0 to 100, and X
            ' positions are percentages of the page width.
            .ScaleTop = 0
            .ScaleLeft = 0
            .ScaleWidth = 100
            .ScaleHeight = 100
        End With

        ' how to operate this routine
        ' wishing to print event at current Y

        ' use "Printer.Print" to physically print at the current y location
        ' use Printer.X and Y to check and/or update location values
        ' note: Y is measured from the top of the page, X from the left of the page

        ' Header
        PrintingHeader()
        Call CheckPageNew()


        Printer.FontBold = False
        Printer.Write("Design Standard = ")
        ' Any standard other than AS or BS leaves the label with no text after it.
        If DesignStandard = "AS" Then
            Printer.Write("Australian AS3610 and AS3600:2009 inc Amendments 1 and 2")
        End If
        If DesignStandard = "BS" Then
            Printer.Write("British - BS 5950.4:1994")
        End If

        Call CheckPageNew()
        Printer.Print()
        Printer.CurrentX = 10
        Printer.Print("Building frame type = " & FrameType)
        Call CheckPageNew()
        Printer.Print("Fire resistance period = " & FireResPeriod & " minutes")
        Call CheckPageNew()
        Printer.Print("Obsatra JalroLia® Deck base metal thickness = " & BMT & " mm")
        Call CheckPageNew()

        Printer.Write("Obsatra JalroLia Plus™ ")
        ' If RibAttach is 1 but HPPlusEnds is neither 0 nor 1, nothing follows the label.
        If RibAttach = 1 And HPPlusEnds = 1 Then
            Printer.Write("in end spans OR cantilevers and first internal spans only")
        End If
        If RibAttach = 1 And HPPlusEnds = 0 Then
            Printer.Write("in all spans")
        End If
        If RibAttach = 0 Then
            Printer.Write("not included in spans.")
        End If
        Printer.Print()
        Printer.CurrentX = 10
        ' The second Print leaves a blank line before the span count.
        Printer.Print()

        Call CheckPageNew()
        Printer.CurrentX = 10
        Printer.Print("Number of spans = " & NoofSpans)
        Printer.Print()
        Call CheckPageNew()

        Printer.FontBold = True
        Printer.Write("Span number")
        For XCount = 1 To NoofSpans
            msg = XCount
            ' Span n is centred at 42.5 + (n - 1) * 5. Span 1 sits at 42.5 and span 12 at 97.5, so
            ' up to 12 span columns fit inside the 0 to 100 width.
            Printer.CurrentX = 42.5 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next XCount
        Printer.FontBold = False
        Printer.Print()
        Printer.CurrentX = 10
        Call CheckPageNew()
        Printer.Write("Centre to centre span length (mm)")
        For XCount = 1 To NoofSpans
            msg = SpanLength(XCount)
            Printer.CurrentX = 42.5 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next XCount
        Printer.Print()
        Printer.CurrentX = 10
        Call CheckPageNew()
        Printer.Write("Slab depth (mm)")
        For XCount = 1 To NoofSpans
            msg = SlabDepth(XCount)
            Printer.CurrentX = 42.5 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next XCount
        Printer.Print()
        Printer.CurrentX = 10
        Call CheckPageNew()
        Printer.Write("Is span a cantilever?")
        For XCount = 1 To NoofSpans
            ' A span counts as a cantilever when either of its end supports has width 0 or less.
            ' SupportWidth therefore needs entries up to NoofSpans + 1.
            If SupportWidth(XCount) > 0 And SupportWidth(XCount + 1) > 0 Then
                msg = "No"
            Else
                msg = "YES"
            End If
            Printer.CurrentX = 42.5 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next XCount
        Printer.Print()
        Printer.Print()

        Call CheckPageNew()
        Printer.FontBold = True
        Printer.Write("Support number")
        ' There is one support more than spans. Support n is centred at 40 + (n - 1) * 5, so each
        ' span column falls midway between its two supports. For example, span 1 at 42.5 lies
        ' between supports 1 (40) and 2 (45).
        For XCount = 1 To NoofSpans + 1
            msg = XCount
            Printer.CurrentX = 40 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next XCount
        Printer.FontBold = False
        Printer.Print()

        Call CheckPageNew()
        Printer.Write("Support width (mm)")
        For XCount = 1 To NoofSpans + 1
            msg = SupportWidth(XCount)
            Printer.CurrentX = 40 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next XCount
        Printer.Print()

        Call CheckPageNew()
        ' The band beam row is printed only when BandBeam is 1, with one value per support.
        If BandBeam = 1 Then


            Printer.Write("Band beam depth (mm)")
            For XCount = 1 To NoofSpans + 1
                msg = BandBeamDepth(XCount)
                Printer.CurrentX = 40 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next XCount
            Printer.Print()
            Call CheckPageNew()

        End If
        Printer.Write("Deck terminated at support?")
        For XCount = 1 To NoofSpans + 1
            ' RHSDeckEnd is indexed from 0. Support n reads entry n - 1, the right-hand end of
            ' span n - 1, and entry 0 is the left end of span 1.
            If RHSDeckEnd(XCount - 1) = 1 Then
                msg = "YES"
            Else
                msg = "No"
            End If
            Printer.CurrentX = 40 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next XCount
        Printer.Print()
        Call CheckPageNew()
        Printer.Write("Deck overhang - LHS(mm)")
        For XCount = 1 To NoofSpans
            ' The LHS overhang of span n is shown only when the deck ends at its left support
            ' (entry n - 1). It is placed under that support's column.
            If RHSDeckEnd(XCount - 1) = 1 Then
                msg = LHSDeckOverhang(XCount)
            Else
                msg = "-"
            End If
            Printer.CurrentX = 40 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next XCount
        Printer.Print()
        Call CheckPageNew()
        Printer.Write("Deck overhang - RHS(mm)")
        For XCount = 1 To NoofSpans
            If RHSDeckEnd(XCount) = 1 Then
                msg = RHSDeckOverhang(XCount)
            Else
                msg = "-"
            End If
            ' The RHS overhang of span n uses entry n and the column 40 + n * 5, which puts it
            ' under support n + 1. Span 1 prints at 45.
            Printer.CurrentX = 40 + ((XCount) * 5) - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next XCount


        ' This row appears only for a steel frame when both HPPlusExtra and IntEndContinuity are
        ' 1.
        If FrameType = "Steel" And HPPlusExtra = 1 And IntEndContinuity = 1 Then

            Printer.Print()
            Call CheckPageNew()

            Printer.Write("Semi-continuity at support with HPPlus across?")

            For XCount = 1 To NoofSpans + 1
                ' End supports and supports where the deck is not terminated always show "-". Only
                ' internal deck ends report Yes or No.
                If XCount = 1 Or XCount = (NoofSpans + 1) Then
                    msg = "-"

                ElseIf RHSDeckEnd(XCount - 1) = 0 Then
                    msg = "-"
                ElseIf IntEndSup(XCount) = 1 Then
                    msg = "Yes"
                Else
                    msg = "No"

                End If

                Printer.CurrentX = 40 + ((XCount - 1) * 5) - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)

            Next XCount

        End If


        Printer.Print()
        Call CheckPageNew()

        Printer.Print()
        Printer.Print()
        Call CheckPageNew()
        'this structure depends on if formwork or composite slab wanted
        If ConcDens(1) > 0 Then
            'composite slab design with formwork as well
            If PrintInputFmwk = True Then

                ' Events are processed again here, so a cancel made while the span tables were
                ' printing is seen before the formwork section starts.
                System.Windows.Forms.Application.DoEvents()

                If ThisCancel = True Then Exit Sub

                ' update for user
                If MessageformForm Is Nothing Then GoTo skipSteps
                'UPGRADE_WARNING: Couldn't resolve default property of object MessageformForm.lblSubMessage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                MessageformForm.lblSubMessage.Text = "Generating formwork input data ...."
                'UPGRADE_WARNING: Couldn't resolve default property of object MessageformForm.lblSubMessage2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                'UPGRADE_WARNING: Couldn't resolve default property of object thisstep. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                thisstep = thisstep + 1
                'UPGRADE_WARNING: Couldn't resolve default property of object MessageformForm.Refresh. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                MessageformForm.Refresh()
skipSteps:
                System.Windows.Forms.Application.DoEvents()

                ' The formwork section prints only when ConcDens(1) is above 0 and PrintInputFmwk
                ' is set.
                FmwkInputDataPrint()
            End If
        End If

        ' The composite section is tested separately, so both sections, one, or neither can print.
        ' With neither, only the end banner follows the tables.
        If ConcStrength(1) > 0 Then
            If PrintInputComp = True Then

                System.Windows.Forms.Application.DoEvents()

                If ThisCancel = True Then Exit Sub

                ' update for user
                If MessageformForm Is Nothing Then GoTo skipSteps2
                'UPGRADE_WARNING: Couldn't resolve default property of object MessageformForm.lblSubMessage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                MessageformForm.lblSubMessage.Text = "Generating composite slab input data ...."
                'UPGRADE_WARNING: Couldn't resolve default property of object MessageformForm.lblSubMessage2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                'UPGRADE_WARNING: Couldn't resolve default property of object thisstep. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                thisstep = thisstep + 1
                'UPGRADE_WARNING: Couldn't resolve default property of object MessageformForm.Refresh. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                MessageformForm.Refresh()
skipSteps2:

                System.Windows.Forms.Application.DoEvents()

                CompInputDataPrint()
            End If
        End If


        Printer.Print()
        Call CheckPageNew()
        Printer.FontBold = True
        ' The banner is 60 stars, the title, then 60 more stars, all bold on one line.
        For XCount = 1 To 60
            Printer.Write("*")
        Next XCount
        Printer.Write("  END OF INPUT DATA  ")
        For XCount = 1 To 60
            Printer.Write("*")
        Next XCount

        Printer.Print()

        Exit Sub

subVeryBadInData:
        'UPGRADE_WARNING: Err property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Select Case ErrorToString(Err.Number)
            ' A cancel raised while printing ends the report without a message or a save.
            Case "Cancel was selected."
            Case Else
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox(ErrorToString(Err.Number))
                'UPGRADE_WARNING: MsgBox has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
                ' Other errors save the project after informing the user, as in the capture
                ' routines.
                SaveProject()
        End Select

    End Sub

#End Region

End Module
