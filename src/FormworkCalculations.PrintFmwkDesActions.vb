Option Strict Off
Option Explicit On

Partial Module FormworkCalculations

    ''' <summary>
    ''' Reads XCount, SpansInBlock, DesignStandard and the per-span result arrays without changing
    ''' them. It does change thisstep, msg, n and Allowable, which are not declared here and so are
    ''' shared with the rest of the module. Bold and underline are switched on and off around
    ''' headings, and an exit at any cancel check after the first leaves FontBold set to True.
    ''' </summary>
    Public Sub PrintFmwkDesActions()
        ' DoEvents lets the message form process a pending cancel request before ThisCancel is
        ' tested, so a cancel made while earlier sections were printing is seen at this point.
        Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating analysis report - serviceability loads.."
        ' thisstep advances once per reported section. Under AS it advances four times
        ' (serviceability, Stage I, Stage IIa, Stage IIb); under BS it advances twice, because the
        ' storage section and the heaped-load section do not touch the progress form. MaxSteps has
        ' to allow for this count.
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep = thisstep + 1
        MessageformForm.Refresh()

        ' Set to 1 only when DesignStandard is BS and at least one span carries stacked material;
        ' it decides whether the storage-load section is printed.
        Dim Stage1 As Short

        'Print to Printer

        Printer.FontBold = True

        Printer.Write("Design actions due to serviceability load")
        Printer.Print()
        ' Every row follows the same pattern: CheckPageNewFmwk, the label, values placed by
        ' CurrentX, then Print to end the line. New rows should keep that order so each page check
        ' runs before its row starts.
        PrintingFormsReqd.CheckPageNewFmwk()


        Printer.Write("Moments, shears and deflections due to serviceability load")
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        msg = "Concrete weight (kPa)"
        ' ProvPonding = 1 changes only the label; the figures printed come from OldConcWt in both
        ' cases.
        If ProvPonding = 1 Then
            msg = "Concrete weight (inc ponding) (kPa)"
        End If
        Printer.Write(msg)


        ' One value is printed per span of the current block, indices 1 to SpansInBlock(XCount).
        ' If the block has zero spans, the loop body does not run and only the label is printed.
        For n = 1 To SpansInBlock(XCount)
            ' Rounds to two decimals, with halves going up. For example, 3.456 gives Int(346.1) /
            ' 100 = 3.46, and -1.236 gives Int(-123.1) / 100 = -1.24, because Int rounds towards
            ' negative infinity. The rounded number is passed through msg to both TextWidth and
            ' Write.
            msg = Int(OldConcWt(XCount, n) * 100 + 0.5) / 100
            ' Subtracting half the text width centres each span value on 42.5 + (n - 1) * 5, so
            ' span 1 sits at 42.5, span 2 at 47.5 and so on. The label before it must end left of
            ' the first column or the two overlap.
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()

        msg = "Main deflection load in span (kPa)"
        Printer.Write(msg)

        For n = 1 To SpansInBlock(XCount)
            msg = Int(w2cDef(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()

        Printer.Write("Neg moment at support (kNm/m)")

        ' There is one more support than there are spans. For 3 spans, n runs from 1 to 4:
        ' supports 1 to 3 take the left-hand moment of span n, and support 4 takes the right-hand
        ' moment of span 3.
        For n = 1 To SpansInBlock(XCount) + 1
            ' Allowable only holds the value for printing here. After the method returns it keeps
            ' the last support value printed, so later code that reads Allowable sees that value
            ' rather than its earlier content.
            If n <= SpansInBlock(XCount) Then Allowable = NegMomDefLHS(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then Allowable = NegMomDefRHS(XCount, n - 1)
            msg = Int(Allowable * 100 + 0.5) / 100
            ' Support values sit half a column left of the span values, at 40 + (n - 1) * 5, so
            ' they fall between spans. For 3 spans, supports print at 40, 45, 50 and 55, while
            ' spans print at 42.5, 47.5 and 52.5.
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        PrintingFormsReqd.CheckPageNewFmwk()

        Printer.Write("Shear force LHS support (kN/m)")
        ' Left-hand shears use the same 40-based positions as the supports, which puts each span's
        ' value under its left support.
        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearDefLHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        Printer.Write("Shear force RHS support (kN/m)")

        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearDefRHS(XCount, n) * 100 + 0.5) / 100
            ' Right-hand shears are centred at 45 + (n - 1) * 5, the right support of span n. For
            ' span 1 this is 45, the same position as the left-hand shear of span 2 on the row
            ' above.
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        Printer.Write("Max deflection (mm)")

        For n = 1 To SpansInBlock(XCount)
            msg = Int(MaxDef(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        Printer.Write("Min deflection (mm)")

        For n = 1 To SpansInBlock(XCount)
            msg = Int(MinDef(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        ' The second Print leaves a blank line between the serviceability block and the next
        ' section.
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()

        ' Only BS needs this scan. StackdMat is read for spans 1 to NoofSpans, and any positive
        ' entry sets Stage1 to 1; for example, values 0, 0 and 2.5 give Stage1 = 1.
        If DesignStandard = "BS" Then
            Stage1 = 0
            For n = 1 To NoofSpans
                If StackdMat(n) > 0 Then Stage1 = 1
            Next n
        End If

        If DesignStandard = "AS" Or (DesignStandard = "BS" And Stage1 = 1) Then
            Printer.FontBold = True
            If DesignStandard = "AS" Then

                ' The progress update and cancel check in this section run only for AS, so under
                ' BS the storage section prints without a step count or cancel check.
                Application.DoEvents()
                If ThisCancel = True Then Exit Sub
                MessageformForm.lblSubMessage.Text = "Generating analysis report - Stage I loads.."
                MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                thisstep = thisstep + 1
                MessageformForm.Refresh()

                Printer.Write("Design actions due to Stage I loads - live load and stacked material load")
            Else
                Printer.Write("Design actions due to Storage loads")
            End If
            Printer.Print()

            Printer.FontBold = True
            ' 7.5 indents the sub-heading relative to the section title above it.
            Printer.CurrentX = 7.5
            If DesignStandard = "AS" Then
                Printer.Write("Maximum moments and shears due to Stage I loads")
            Else
                Printer.Write("Maximum moments and shears due to storage loads")
            End If
            Printer.FontBold = False
            Printer.Print()
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.FontUnderline = True
            msg = "Maximum negative moment at support"
            Printer.CurrentX = 7.5
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.CurrentX = 7.5
            Printer.Write("Limit state load on span (kPa)")

            For n = 1 To SpansInBlock(XCount)
                ' Limit state loads for the negative-moment case come from Load1SpanNegMomLHS, one
                ' per span, and print above the support moments taken from NegMomLHS1 and
                ' NegMomRHS1.
                msg = Int(Load1SpanNegMomLHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.CurrentX = 7.5
            Printer.Write("Neg moment at support (kNm/m)")

            ' Uses the same n to n - 1 mapping as the serviceability row: the extra last support
            ' takes NegMomRHS1 of the final span.
            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then Allowable = NegMomLHS1(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then Allowable = NegMomRHS1(XCount, n - 1)
                msg = Int(Allowable * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(ShearLHS1(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            msg = "Shear force RHS support (kN/m)"
            Printer.Write(msg)

            For n = 1 To SpansInBlock(XCount)
                msg = Int(ShearRHS1(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.FontUnderline = True
            ' The positive-moment block reads its own arrays (Load1SpanPosMom, PosMom1,
            ' PosMom1NegMomLHS and PosMom1ShearLHS) rather than reusing those of the
            ' negative-moment block. It has no right-hand shear row.
            msg = "Maximum positive moment in span"
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.Write("Limit state load on span (kPa)")

            For n = 1 To SpansInBlock(XCount)
                msg = Int(Load1SpanPosMom(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.Write("Pos moment in span (kNm/m)")

            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMom1(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            msg = "Neg mom LHS support (kNm/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMom1NegMomLHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)

            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMom1ShearLHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
        End If

        Printer.FontBold = True

        ' This section prints under both standards, so this cancel check and step update run every
        ' time. Under BS only the titles change.
        Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        msg = "Design actions due to Stage II loads - distributed live load and concrete load"
        ' BS uses the same arrays and layout as AS and changes only the title text.
        If DesignStandard = "BS" Then msg = "Design actions due to distributed live load and concrete load"

        MessageformForm.lblSubMessage.Text = "Generating analysis report - Stage IIa loads.."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep = thisstep + 1
        MessageformForm.Refresh()

        Printer.Write(msg)

        Printer.Print()

        Printer.CurrentX = 7.5
        Printer.FontBold = True
        msg = "Maximum moments and shears due to Stage II loads"
        If DesignStandard = "BS" Then msg = "Maximum moments and shears due to limit state loads"
        Printer.Write(msg)
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        Printer.CurrentX = 7.5
        Printer.FontUnderline = True
        msg = "Maximum negative moment at support"
        Printer.Write(msg)
        Printer.FontUnderline = False
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        Printer.Write("Limit state load on span (kPa)")

        For n = 1 To SpansInBlock(XCount)
            msg = Int(Load2aSpanNegMomLHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        Printer.Write("Neg moment at support (kNm/m)")

        ' Same support loop as above, with NegMomRHS2a of the last span filling the extra support.
        For n = 1 To SpansInBlock(XCount) + 1
            If n <= SpansInBlock(XCount) Then Allowable = NegMomLHS2a(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then Allowable = NegMomRHS2a(XCount, n - 1)
            msg = Int(Allowable * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        PrintingFormsReqd.CheckPageNewFmwk()

        msg = "Shear force LHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearLHS2a(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        msg = "Shear force RHS support (kN/m)"
        Printer.Write(msg)

        For n = 1 To SpansInBlock(XCount)
            msg = Int(ShearRHS2a(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()

        Printer.FontUnderline = True
        msg = "Maximum positive moment in span"
        Printer.Write(msg)
        Printer.FontUnderline = False
        Printer.Print()


        PrintingFormsReqd.CheckPageNewFmwk()
        Printer.Write("Limit state load on span (kPa)")

        For n = 1 To SpansInBlock(XCount)
            msg = Int(Load2aSpanPosMom(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        Printer.Write("Pos moment in span (kNm/m)")

        For n = 1 To SpansInBlock(XCount)
            msg = Int(PosMom2a(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        msg = "Neg mom LHS support (kNm/m)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(PosMom2aNegMomLHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()
        msg = "Shear force LHS support (kN/m)"
        Printer.Write(msg)

        For n = 1 To SpansInBlock(XCount)
            msg = Int(PosMom2aShearLHS(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()

        PrintingFormsReqd.CheckPageNewFmwk()

        ' The heaped-load Stage IIb section is printed only for AS; a BS report ends after the
        ' Stage IIa block.
        If DesignStandard = "AS" Then

            Printer.FontBold = True

            Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            msg = "Design actions due to Stage II loads - heaped live load and concrete load"

            MessageformForm.lblSubMessage.Text = "Generating analysis report - Stage IIb loads.."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep = thisstep + 1
            MessageformForm.Refresh()

            If DesignStandard = "BS" Then msg = "Design actions due to 3kPa live load and concrete load"
            Printer.Write(msg)
            Printer.Print()

            Printer.CurrentX = 7.5
            Printer.FontBold = True
            msg = "Maximum moments and shears due to Stage II loads"
            If DesignStandard = "BS" Then msg = "Maximum moments and shears due to limit state loads"
            Printer.Write(msg)
            Printer.FontBold = False
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()

            Printer.FontUnderline = True
            msg = "Maximum negative moment at support"
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()


            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.Write("Limit state load on span (kPa)")

            For n = 1 To SpansInBlock(XCount)
                ' Stage IIb values come from the 2b arrays and use the same layout as IIa. A
                ' change to the column positions in one section should be made in all four
                ' sections to keep the report aligned.
                msg = Int(Load2bSpanNegMomLHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.Write("Neg moment at support (kNm/m)")

            ' For 2 spans, supports 1 and 2 take NegMomLHS2b of spans 1 and 2, and support 3 takes
            ' NegMomRHS2b of span 2.
            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then Allowable = NegMomLHS2b(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then Allowable = NegMomRHS2b(XCount, n - 1)
                msg = Int(Allowable * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(ShearLHS2b(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            msg = "Shear force RHS support (kN/m)"
            Printer.Write(msg)

            For n = 1 To SpansInBlock(XCount)
                ' As in every section, right-hand shears use the 45-based positions so that each
                ' value lines up with the right support of its span.
                msg = Int(ShearRHS2b(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()

            Printer.FontUnderline = True
            msg = "Maximum positive moment in span"
            Printer.Write(msg)
            Printer.FontUnderline = False
            Printer.Print()


            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.Write("Limit state load on span (kPa)")

            For n = 1 To SpansInBlock(XCount)
                msg = Int(Load2bSpanPosMom(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            Printer.Write("Pos moment in span (kNm/m)")

            For n = 1 To SpansInBlock(XCount)
                ' Positive span moments come from PosMom2b and print at the 42.5-based span
                ' positions, the same as in the serviceability and Stage IIa blocks.
                msg = Int(PosMom2b(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            msg = "Neg mom LHS support (kNm/m)"
            Printer.Write(msg)
            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMom2bNegMomLHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)

            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMom2bShearLHS(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()

            PrintingFormsReqd.CheckPageNewFmwk()
        End If

    End Sub

End Module
