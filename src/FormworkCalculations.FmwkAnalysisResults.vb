' Prints the analysis-results part of a formwork report for the span block selected by XCount. It
' reads per-span result arrays filled elsewhere and writes them as table rows onto the shared
' Printer. Sections run in a fixed order: a unit 1kPa load on each span in turn, decking self
' weight, a 3kPa load only when DesignStandard is "AS", concrete load, live load, and stacked
' material load only when some span carries it. Each row is a label followed by one value per span
' or per support, centred on fixed columns, with CheckPageNewFmwk called before the row is
' written. Before each section the code yields to the message loop, stops if ThisCancel is set,
' and advances the thisstep counter shown on MessageformForm, so thisstep and MaxSteps must be set
' before the call.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Reflection

Partial Module FormworkCalculations

    ''' <summary>
    ''' Writes to the Printer in sequence with no return value, so a failure or cancel part way
    ''' leaves a partly printed report and the caller gets no signal of where output stopped.
    ''' </summary>
    Public Sub FmwkAnalysisResults()

        ' Every runtime error, including the one the printer raises on cancel, jumps to ErrHandler
        ' instead of reaching the caller.
        On Error GoTo ErrHandler

        ' TempM holds the moment for the current support column; in the support loops it is set by
        ' one of two exclusive branches and then rounded for printing.
        Dim TempM As Single
        ' JJ1 becomes 1 when at least one span of the block has stacked material, and that flag
        ' alone decides whether the last section is printed.
        Dim JJ1 As Short

        ' Bold stays on for the section title and the subtitle below, and is switched off before
        ' any table values are written.
        Printer.FontBold = True
        ' DoEvents lets a pending Cancel click on the progress form run and set ThisCancel before
        ' any more output is sent to the printer.
        Application.DoEvents()
        ' Leaving here prints nothing further; lines already written stay on the page, and
        ' ErrHandler and SaveProject are not reached.
        If ThisCancel = True Then Exit Sub

        Printer.Write("ANALYSIS RESULTS")
        Printer.Print()
        Printer.Print()
        ' Indents the subtitle by 7.5 printer units, well left of the first data column at 40.
        Printer.CurrentX = 7.5
        Printer.Write("Effect of 1kPa load on each span in turn")
        Printer.FontBold = False

        MessageformForm.lblSubMessage.Text = "Generating analysis report - 1kPa on each span.."
        MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
        ' thisstep advances once per section printed, so this method uses four to six steps of
        ' MaxSteps, depending on whether the 3kPa and stacked material sections appear.
        thisstep = thisstep + 1
        MessageformForm.Refresh()

        ' One four-row block is printed per span, with TRY_Renamed as the span carrying the unit
        ' load, so a 3-span block gives three blocks of rows.
        For TRY_Renamed = 1 To SpansInBlock(XCount)
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()

            Printer.Write("Load on span (kPa)")
            ' Prints 1 under the loaded span and 0 under the others; for TRY_Renamed = 2 in a
            ' 3-span block the row reads 0 1 0.
            For n = 1 To SpansInBlock(XCount)
                If n = TRY_Renamed Then
                    msg = 1
                Else
                    msg = 0
                End If
                ' Centres the value on 42.5 + 5(n-1), halfway between support columns 40, 45, 50
                ' and so on; span 3 is centred at 52.5.
                Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Neg moment at support (kNm/m)")
            ' Support rows have one more entry than spans: a 3-span block has 4 supports, read as
            ' SaveNegMom1kPa(XCount, TRY_Renamed, 1..4).
            For n = 1 To (SpansInBlock(XCount) + 1)
                ' The stored 1kPa moment is negated before printing, while the self weight and
                ' later load cases print their moments with the stored sign.
                TempM = -SaveNegMom1kPa(XCount, TRY_Renamed, n)
                ' Rounds to two decimals with halves going up: 3.14159 gives Int(314.659) / 100 =
                ' 3.14, and because Int floors, -2.346 gives Int(-234.1) = -235, printed as -2.35.
                msg = Int(TempM * 100 + 0.5) / 100
                ' Support values are centred on 40 + 5(n-1), which is 40, 45, 50 and 55 for
                ' supports 1 to 4.
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Shear force LHS support (kN/m)")
            For n = 1 To SpansInBlock(XCount)
                msg = Int(SaveShearLHS1kPa(XCount, TRY_Renamed, n) * 100 + 0.5) / 100
                ' The LHS shear of span n sits under that span's left support column.
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Shear force RHS support (kN/m)")
            For n = 1 To SpansInBlock(XCount)
                msg = Int(SaveShearRHS1kPa(XCount, TRY_Renamed, n) * 100 + 0.5) / 100
                ' The RHS shear is centred 5 units further right, under the right-hand support of
                ' span n; for span 3 that is 55.
                Printer.CurrentX = 45 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

        Next TRY_Renamed

        Printer.Print()
        Printer.Print()
        ' Called after the line feed, so the page check sees the line that the next heading will
        ' occupy.
        CheckPageNewFmwk()

        'get self weight moments and shears
        Printer.FontBold = True
        Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        Printer.Write("Moments and shears due to self weight of decking")
        MessageformForm.lblSubMessage.Text = "Generating analysis report - self weight.."
        MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
        thisstep = thisstep + 1
        MessageformForm.Refresh()
        Printer.FontBold = False

        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Neg moment at support (kNm/m)")
        ' Self weight is stored per span end, so supports 1 to SpansInBlock take the LHS value of
        ' the span to their right and the last support takes the RHS value of the last span; with
        ' 3 spans, n = 4 reads NegMomSelfWtRHS(XCount, 3).
        For n = 1 To (SpansInBlock(XCount) + 1)
            If n <= SpansInBlock(XCount) Then
                TempM = NegMomSelfWtLHS(XCount, n)
            End If
            ' The two tests together cover every n in the loop, so TempM is set afresh before each
            ' rounding and never carries a value from the previous column.
            If n = SpansInBlock(XCount) + 1 Then
                TempM = NegMomSelfWtRHS(XCount, n - 1)
            End If
            msg = Int(TempM * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Shear force LHS support (kN/m)")
        For n = 1 To SpansInBlock(XCount)
            ' Shears are rounded the same way as moments, but are read straight from the array
            ' with no intermediate variable.
            msg = Int(ShearSelfWtLHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Shear force RHS support (kN/m)")
        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearSelfWtRHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 45 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()

        ' The 3kPa section is printed only when DesignStandard is "AS"; for any other value the
        ' report goes straight to the concrete load section and one fewer progress step is used.
        If DesignStandard = "AS" Then

            Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating analysis report - 3kPa heaped conc load.."
            MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
            thisstep = thisstep + 1
            MessageformForm.Refresh()

            Printer.FontBold = True
            Printer.Write("Maximum moments and shears due to 3kPa load")
            Printer.FontBold = False
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()

            '       MAXIMUM NEGATIVE MOMENT AT SUPPORT
            '  ************************************************
            Printer.FontUnderline = True
            msg = "Maximum negative moment at support"
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewFmwk()

            'Distance to load from LHS support in negative moment at support
            Printer.Write("Dist of 3kPa from LHS end support (mm)")
            ' Load positions in mm are printed as stored, without the two-decimal rounding used
            ' for forces and moments.
            For n = 1 To SpansInBlock(XCount)
                msg = LoadPosition3kPaNegMomLHS(XCount, n)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            'Check if a new page required, and if so then increment all line positions by margin amount
            CheckPageNewFmwk()
            Printer.Write("Neg moment at support (kNm/m)")
            ' Uses the same support mapping as self weight: the last support takes NegMom3kPaRHS
            ' of the final span.
            For n = 1 To (SpansInBlock(XCount) + 1)
                If n <= SpansInBlock(XCount) Then
                    TempM = NegMom3kPaLHS(XCount, n)
                End If
                If n = SpansInBlock(XCount) + 1 Then
                    TempM = NegMom3kPaRHS(XCount, n - 1)
                End If
                msg = Int(TempM * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(Shear3kPaLHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            msg = "Shear force RHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(Shear3kPaRHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()

            CheckPageNewFmwk()

            Printer.FontUnderline = True
            msg = "Maximum positive moment in span"
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewFmwk()

            Printer.Write("Dist of 3kPa from LHS end support (mm)")
            For n = 1 To SpansInBlock(XCount)
                ' Positions come from LoadPosition3kPaPosMom, a separate array from the
                ' negative-moment position row above, so the two rows can differ for the same
                ' span.
                msg = LoadPosition3kPaPosMom(XCount, n)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            'Check if a new page required, and if so then increment all line positions by margin amount
            CheckPageNewFmwk()
            Printer.Write("Pos moment in span (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                ' Positive moments belong to spans, so they are centred on span columns at 42.5 +
                ' 5(n-1) and not on support columns.
                msg = Int(PosMom3kPa(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n
            Printer.Print()
            'Check if a new page required, and if so then increment all line positions by margin amount
            CheckPageNewFmwk()
            msg = "Neg mom LHS support (kNm/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                ' The positive-moment case lists only the left support moment and shear of each
                ' span, both centred on the left support column; no RHS rows are printed for this
                ' case.
                msg = Int(NegMomLHS3kPaPosMom(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(ShearLHS3kPaPosMom(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()

        End If 'not new std

        ' The concrete load section is printed for every design standard, so its progress step is
        ' always used.
        Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating analysis report - concrete load.."
        MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
        thisstep = thisstep + 1
        MessageformForm.Refresh()

        Printer.FontBold = True
        Printer.Write("Maximum moments and shears due to concrete load")
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()

        '       MAXIMUM NEGATIVE MOMENT AT SUPPORT
        '  ************************************************
        Printer.FontUnderline = True
        msg = "Maximum negative moment at support"
        Printer.Write(msg)
        Printer.FontUnderline = False
        Printer.Print()
        CheckPageNewFmwk()

        Printer.Write("Conc load on span (kPa)")
        For n = 1 To SpansInBlock(XCount)
            ' Shows the concrete load in kPa applied to each span, centred on span columns like
            ' the unit-load row.
            msg = Int(ConcLoadSpanNegMomLHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        'Check if a new page required, and if so then increment all line positions by margin amount
        CheckPageNewFmwk()
        Printer.Write("Neg moment at support (kNm/m)")
        ' Support moments for concrete load follow the same LHS-then-final-RHS mapping, giving
        ' SpansInBlock + 1 values.
        For n = 1 To (SpansInBlock(XCount) + 1)
            If n <= SpansInBlock(XCount) Then
                TempM = NegMomConcLHS(XCount, n)
            End If
            If n = SpansInBlock(XCount) + 1 Then
                TempM = NegMomConcRHS(XCount, n - 1)
            End If
            msg = Int(TempM * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewFmwk()
        msg = "Shear force LHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearConcLHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewFmwk()
        msg = "Shear force RHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearConcRHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 45 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()

        Printer.FontUnderline = True
        msg = "Maximum positive moment in span"
        Printer.Write(msg)
        Printer.FontUnderline = False
        Printer.Print()
        CheckPageNewFmwk()

        Printer.Write("Conc load on span (kPa)")
        For n = 1 To SpansInBlock(XCount)
            ' This load row is read from ConcLoadPosMom, which is separate from
            ' ConcLoadSpanNegMomLHS, so the loads shown can differ between the two cases.
            msg = Int(ConcLoadPosMom(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        'Check if a new page required, and if so then increment all line positions by margin amount
        CheckPageNewFmwk()
        Printer.Write("Pos moment in span (kNm/m)")
        For n = 1 To SpansInBlock(XCount)
            msg = Int(PosMomConc(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        'Check if a new page required, and if so then increment all line positions by margin amount
        CheckPageNewFmwk()
        msg = "Neg mom LHS support (kNm/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(NegMomLHSConcPosMom(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewFmwk()
        msg = "Shear force LHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearLHSConcPosMom(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()

        '************ Live Loads *****************************************
        Printer.FontBold = True
        ' The live load section has no condition of its own and is printed whenever the earlier
        ' sections finish without a cancel.
        Printer.Write("Maximum moments and shears due to live load")
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()

        '       MAXIMUM NEGATIVE MOMENT AT SUPPORT
        '  ************************************************
        Printer.FontUnderline = True
        msg = "Maximum negative moment at support"
        Printer.Write(msg)
        Printer.FontUnderline = False
        Printer.Print()
        CheckPageNewFmwk()

        ' Here the cancel check and the progress update come after the live load headings are
        ' already printed, so a cancel at this point leaves those headings without rows.
        Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating analysis report - live load.."
        MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
        thisstep = thisstep + 1
        MessageformForm.Refresh()

        Printer.Write("Live load on span (kPa)")
        For n = 1 To SpansInBlock(XCount)
            msg = Int(LoadQSpanNegMomLHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        'Check if a new page required, and if so then increment all line positions by margin amount
        CheckPageNewFmwk()
        Printer.Write("Neg moment at support (kNm/m)")
        ' Live load support moments use NegMomQLHS for supports 1 to SpansInBlock and NegMomQRHS
        ' of the last span for the closing support.
        For n = 1 To (SpansInBlock(XCount) + 1)
            If n <= SpansInBlock(XCount) Then
                TempM = NegMomQLHS(XCount, n)
            End If
            If n = SpansInBlock(XCount) + 1 Then
                TempM = NegMomQRHS(XCount, n - 1)
            End If
            msg = Int(TempM * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewFmwk()
        msg = "Shear force LHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearQLHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewFmwk()
        msg = "Shear force RHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearQRHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 45 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()

        CheckPageNewFmwk()

        Printer.FontUnderline = True
        msg = "Maximum positive moment in span"
        Printer.Write(msg)
        Printer.FontUnderline = False
        Printer.Print()
        CheckPageNewFmwk()

        Printer.Write("Live load on span (kPa)")
        For n = 1 To SpansInBlock(XCount)
            msg = Int(LoadQPosMom(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        'Check if a new page required, and if so then increment all line positions by margin amount
        CheckPageNewFmwk()
        Printer.Write("Pos moment in span (kNm/m)")
        For n = 1 To SpansInBlock(XCount)
            msg = Int(PosMomQ(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        'Check if a new page required, and if so then increment all line positions by margin amount
        CheckPageNewFmwk()
        msg = "Neg mom LHS support (kNm/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(NegMomLHSQPosMom(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewFmwk()
        msg = "Shear force LHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearLHSQPosMom(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()

        'xcheck if sm loads
        JJ1 = 0
        ' Checks every span of the block through OriginalSpanNo, which turns the block's span
        ' index into the index StackdMat uses; any positive value sets the flag.
        For n = 1 To SpansInBlock(XCount)
            If StackdMat(OriginalSpanNo(XCount, n)) > 0 Then JJ1 = 1
        Next n

        ' With no stacked material on any span, the whole section and its progress step are
        ' skipped.
        If JJ1 = 1 Then
            Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating analysis report - stacked material loads.."
            MessageformForm.lblSubMessage2.Text = "Step " & CStr(thisstep) & " of " & CStr(MaxSteps)
            thisstep = thisstep + 1
            MessageformForm.Refresh()

            '************ Stacked material Loads *****************************************
            Printer.FontBold = True
            Printer.Write("Maximum moments and shears due to stacked material load")
            Printer.FontBold = False
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()

            '       MAXIMUM NEGATIVE MOMENT AT SUPPORT
            '  ************************************************
            Printer.FontUnderline = True
            msg = "Maximum negative moment at support"
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewFmwk()

            ' Only this label depends on DesignStandard; the values below come from the same
            ' arrays either way.
            If DesignStandard = "AS" Then
                Printer.Write("Stackd Mat load on span (kPa)")
            Else
                Printer.Write("Storage load on span (kPa)")
            End If
            For n = 1 To SpansInBlock(XCount)
                msg = Int(LoadStackdMatSpanNegMomLHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Neg moment at support (kNm/m)")
            ' Stacked material support moments follow the same mapping, with the last support read
            ' from NegMomStackdMatRHS of the final span.
            For n = 1 To (SpansInBlock(XCount) + 1)
                If n <= SpansInBlock(XCount) Then
                    TempM = NegMomStackdMatLHS(XCount, n)
                End If
                If n = SpansInBlock(XCount) + 1 Then
                    TempM = NegMomStackdMatRHS(XCount, n - 1)
                End If
                msg = Int(TempM * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(ShearStackdMatLHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            msg = "Shear force RHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(ShearStackdMatRHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()

            CheckPageNewFmwk()

            Printer.FontUnderline = True
            msg = "Maximum positive moment in span"
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewFmwk()

            ' This label is fixed and does not depend on DesignStandard, unlike the label in the
            ' negative-moment part above.
            Printer.Write("Stackd mat load on span (kPa)")
            For n = 1 To SpansInBlock(XCount)
                msg = Int(LoadStackdMatPosMom(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            'Check if a new page required, and if so then increment all line positions by margin amount
            CheckPageNewFmwk()
            Printer.Write("Pos moment in span (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMomStackdMat(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            'Check if a new page required, and if so then increment all line positions by margin amount
            CheckPageNewFmwk()
            msg = "Neg mom LHS support (kNm/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(NegMomLHSStackdMatPosMom(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            CheckPageNewFmwk()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(ShearLHSStackdMatPosMom(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - (Printer.TextWidth(msg) / 2)
                Printer.Write(msg)
            Next n

            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
        End If 'sm load present

        ' A normal finish leaves here so that the error-handling code below, including the project
        ' save, does not run.
        Exit Sub

' Reached only through the On Error jump, from an error raised in this method or in any call it
' makes.
ErrHandler:
        'User pressed Cancel button
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            ' When the message text for the error number matches the cancel message, the method
            ' ends quietly, with no message box and no project save.
            Exit Sub
        Else
            'Unknown error
            MsgBox(ErrorToString(Err.Number))
            ' Any other error shows its message, then this notice, and then runs on to
            ' SaveProject, so the project is saved after every error that is not a cancel.
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        End If

        'save project
        SaveProject()

    End Sub

End Module
