Option Strict Off
Option Explicit On

Partial Module FormworkCalculations

    Public Sub PrintingFmwkAuditForms()
        '  This subroutine prints out the formwork analysis and design results

        Dim PosMomCapStage1, NegMomCapStage1, ShearCapStage1, ReacCapEndStage1, ReacCapIntStage1, IntActStage1 As Single
        Dim PosMomCapStage2, NegMomCapStage2, ShearCapStage2, ReacCapEndStage2, ReacCapIntStage2 As Single
        ' RThis is scratch for every row. It holds the value for the current span or support
        ' before that value is rounded into msg or stored in NegMomAcc, ReacAllow, MomRAllow,
        ' Vallow or MomVAllow. LiveLoad is assigned only under BS, where it is rebuilt for each
        ' span from that span's length.
        Dim RThis, LiveLoad As Single
        ' Index 1 to 10 holds one code per span, so a block is limited to 10 spans. The (11)
        ' arrays below hold one value per support, one more than spans.
        Dim XPos(10) As Short
        Dim RHSIst1 As String = ""
        Dim RHSst1 As String = ""
        Dim RHSst2 As String = ""
        Dim RHSst3 As String = ""
        Dim RHSst4 As String = ""
        Dim RHSbbb As String = ""
        Dim RHSbbbb As String = ""
        Dim RHSc As String = ""
        Dim RHScc As String = ""
        Dim RHSst5 As String = ""
        Dim TRaMso As Single
        ' XPosIncr counts the rows of the I-value block, two per I/distance pair, from 2 up to 10.
        ' XPosThis is 0 or 1 and multiplies the attachment increment in each capacity row, so it
        ' switches MPosAcc, MNegAcc, REndAcc or RIntAcc on for one span or support. Under BS,
        ' XPosIncr is later reused as a 0/1 flag for storage load, after the I-value block no
        ' longer needs it.
        Dim XPosIncr, XPosThis As Short
        ' PhiPosMomStage2 is the factor on every Stage II positive moment capacity. IntActStage2
        ' is the limit printed and tested in the Stage II moment-reaction rows. IntActShear is the
        ' limit for the moment-shear rows of every stage.
        Dim PhiPosMomStage2, IntActStage2, IntActShear As Single
        ' Indexed by support from 1 to SpansInBlock + 1, so index 11 is the last support of a
        ' ten-span block. Within a stage, each capacity row fills NegMomAcc or ReacAllow, and the
        ' OK and interaction rows after it read those values back. A capacity row must therefore
        ' stay ahead of the rows that use it. Vallow holds V* itself, not an allowance. MomRAllow
        ' and MomVAllow hold the two interaction sums that the OK rows test.
        Dim NegMomAcc(11), ReacAllow(11), MomRAllow(11), Vallow(11), MomVAllow(11) As Single

        ' From here any run-time error jumps to ErrorHandler at the end of the sub. That handler
        ' either returns quietly or reports the error and saves the project. Nothing after the
        ' failing line is printed for this block.
        On Error GoTo ErrorHandler
        ' Page numbering restarts at 1 for every call, so each block's trail is numbered on its
        ' own.
        PrintingFormsReqd.PageNoAudit = 1
        ' The origin goes to the top-left corner now. The 100 by 100 scale is applied only after
        ' the progress window has been placed and shown.
        Printer.ScaleLeft = 0
        Printer.ScaleTop = 0

        ' Capacities are chosen by exact equality on BMT. A thickness not listed leaves every
        ' capacity at its default of 0. In the non-AS branch that includes BMT 0.6.
        If DesignStandard = "AS" Then
            'Positive moment capacity due to stacked material

            If BMT = 0.6 Then
                PosMomCapStage1 = 2.2804878
                NegMomCapStage1 = 3.293
                ShearCapStage1 = 31.144
                ReacCapEndStage1 = 14
                ReacCapIntStage1 = 28
                IntActStage1 = 1.2
                PosMomCapStage2 = 2.2804878
                NegMomCapStage2 = 3.293
                ShearCapStage2 = 38.93
                ShearCapStage2 = 31.144
                ReacCapEndStage2 = 0.14
                ReacCapIntStage2 = 28
                If StackdMatPos = 0 Or StackdMatPos = 1 Then
                    PosMomCapStage1 = PosMomCapStage2
                    NegMomCapStage1 = NegMomCapStage2
                    ShearCapStage1 = ShearCapStage2
                    ReacCapEndStage1 = ReacCapEndStage2
                    ReacCapIntStage1 = ReacCapIntStage2
                End If
                ' Tests change only the Stage II moments. Stage II shear and both reactions keep
                ' their table values here, and the reaction rows later rebuild their own values
                ' per support in any case.
                If WetConcRes = 1 Then
                    PosMomCapStage2 = 2.496
                    ' Negative moment capacity as a quadratic in BMT, used only when WetConcRes =
                    ' 1. The same curve is repeated for each thickness below.
                    NegMomCapStage2 = -83.8969 * BMT ^ 2 + 165.781 * BMT - 74.0942
                End If

            ElseIf BMT = 0.75 Then
                PosMomCapStage1 = 2.85
                NegMomCapStage1 = 3
                ShearCapStage1 = 38.93
                ReacCapEndStage1 = 17.5
                ReacCapIntStage1 = 35
                IntActStage1 = 1.2
                PosMomCapStage2 = 3.96
                NegMomCapStage2 = 5.75
                ShearCapStage2 = 38.93
                ReacCapEndStage2 = 17.5
                ReacCapIntStage2 = 35
                ' At this thickness shear and both reactions are equal in the two stages (38.93,
                ' 17.5 and 35), so the copy changes only the two moment values.
                If StackdMatPos = 0 Or StackdMatPos = 1 Then
                    PosMomCapStage1 = PosMomCapStage2
                    NegMomCapStage1 = NegMomCapStage2
                    ShearCapStage1 = ShearCapStage2
                    ReacCapEndStage1 = ReacCapEndStage2
                    ReacCapIntStage1 = ReacCapIntStage2
                End If
                ' The tested Stage II positive value of 3.9 is a little under the 3.96 table
                ' value. The negative value is replaced by the curve whatever the table held.
                If WetConcRes = 1 Then
                    PosMomCapStage2 = 3.9
                    ' At BMT 0.75 this curve gives about 3.05 kNm/m.
                    NegMomCapStage2 = -83.8969 * BMT ^ 2 + 165.781 * BMT - 74.0942
                End If
            ElseIf BMT = 0.9 Then
                ' At BMT 0.9 both stages share shear 65.98 and reactions of 23.3 at the ends and
                ' 46.6 inside. The Stage II moments of 5.71 and 7.08 are the higher pair.
                PosMomCapStage1 = 4.11
                NegMomCapStage1 = 4.25
                ShearCapStage1 = 65.98
                ReacCapEndStage1 = 23.3
                ReacCapIntStage1 = 46.6
                IntActStage1 = 1.2
                PosMomCapStage2 = 5.71
                NegMomCapStage2 = 7.08
                ShearCapStage2 = 65.98
                ReacCapEndStage2 = 23.3
                ReacCapIntStage2 = 46.6
                If StackdMatPos = 0 Or StackdMatPos = 1 Then
                    PosMomCapStage1 = PosMomCapStage2
                    NegMomCapStage1 = NegMomCapStage2
                    ShearCapStage1 = ShearCapStage2
                    ReacCapEndStage1 = ReacCapEndStage2
                    ReacCapIntStage1 = ReacCapIntStage2
                End If
                ' With tests, positive capacity drops from 5.71 to 5.17, while the curve gives
                ' slightly more than the 7.08 table negative value.
                If WetConcRes = 1 Then
                    PosMomCapStage2 = 5.17
                    ' At BMT 0.9 this curve gives about 7.15 kNm/m.
                    NegMomCapStage2 = -83.8969 * BMT ^ 2 + 165.781 * BMT - 74.0942
                End If

            ElseIf BMT = 1 Then
                ' As at 0.75 and 0.9, the interior reaction value here is twice the end value:
                ' 28.085 and 56.17.
                PosMomCapStage1 = 5.2
                NegMomCapStage1 = 5.75
                ShearCapStage1 = 81.78
                ReacCapEndStage1 = 28.085
                ReacCapIntStage1 = 56.17
                IntActStage1 = 1.2
                PosMomCapStage2 = 6.72
                NegMomCapStage2 = 7.98
                ShearCapStage2 = 81.78
                ReacCapEndStage2 = 28.085
                ReacCapIntStage2 = 56.17
                If StackdMatPos = 0 Or StackdMatPos = 1 Then
                    PosMomCapStage1 = PosMomCapStage2
                    NegMomCapStage1 = NegMomCapStage2
                    ShearCapStage1 = ShearCapStage2
                    ReacCapEndStage1 = ReacCapEndStage2
                    ReacCapIntStage1 = ReacCapIntStage2
                End If
                ' With tests at BMT 1, positive capacity becomes 6.3 instead of 6.72, and the
                ' curve's negative value sits a little under the 7.98 table value.
                If WetConcRes = 1 Then
                    PosMomCapStage2 = 6.3
                    ' At BMT 1 this curve gives about 7.79 kNm/m.
                    NegMomCapStage2 = -83.8969 * BMT ^ 2 + 165.781 * BMT - 74.0942
                End If
            End If

            ' And binds tighter than Or, so this reads (RibAttach=1 And HPPlusEnds=0) Or
            ' (RibAttach=1 And HPPlusEnds=1 And HPPlusAllSpans(XCount)=1). It is the same test as
            ' the bracketed form in the other branch. In this case the increments go into the base
            ' capacities for every span. The per-span XPosThis logic later stays at zero for this
            ' case.
            If RibAttach = 1 And HPPlusEnds = 0 Or RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1 Then
                PosMomCapStage1 = PosMomCapStage1 + MPosAcc
                NegMomCapStage1 = NegMomCapStage1 + MNegAcc
                ' Shear capacity gets no attachment increment. Only moments and reactions do.
                ShearCapStage1 = ShearCapStage1
                ReacCapEndStage1 = ReacCapEndStage1 + REndAcc
                ReacCapIntStage1 = ReacCapIntStage1 + RIntAcc

                PosMomCapStage2 = PosMomCapStage2 + MPosAcc
                NegMomCapStage2 = NegMomCapStage2 + MNegAcc
                ShearCapStage2 = ShearCapStage2
                ReacCapEndStage2 = ReacCapEndStage2 + REndAcc
                ReacCapIntStage2 = ReacCapIntStage2 + RIntAcc
            End If

            ' Tested values are used at full strength, while table values are cut to 82 percent.
            ' Example at BMT 0.9: the table gives 5.71 × 0.82 = 4.68 and the tested value gives
            ' 5.17 × 1 = 5.17, so tests raise the usable Stage II positive capacity even though
            ' the raw number is lower.
            If WetConcRes = 1 Then
                PhiPosMomStage2 = 1
            Else
                PhiPosMomStage2 = 0.82
            End If
            ' PhiPosCapStackdMat and FactorReac are declared outside this sub and keep these
            ' values after it returns. This branch is the only place in the sub that assigns them.
            PhiPosCapStackdMat = 0.82
            If WetConcRes = 1 Then
                IntActStage2 = 1.39
                FactorReac = 1.07
            Else
                IntActStage2 = 1.2
                FactorReac = 1.2
            End If
            ' The moment-shear sum is held to 1 in every stage, and the BS branch sets the same
            ' value.
            IntActShear = 1
        Else
            'Positive moment capacity due to stacked material

            If BMT = 0.75 Then
                ' Only "Other" and "Beams" set Stage II capacities. Any other Standard value
                ' leaves them at 0, unless the StackdMatPos copy below applies.
                If Standard = "Other" Then
                    ' Example at BMT 0.75: Standard "Beams" gives a Stage II negative value of
                    ' 3.28 against 4.99 for "Other". Shear (50.51) and the reactions (25.56 end,
                    ' 51.12 interior) are the same for both.
                    PosMomCapStage2 = 4.83
                    NegMomCapStage2 = 4.99
                    ShearCapStage2 = 50.51
                    ReacCapEndStage2 = 25.56
                    ReacCapIntStage2 = 51.12
                ElseIf Standard = "Beams" Then
                    PosMomCapStage2 = 3.84
                    NegMomCapStage2 = 3.28
                    ShearCapStage2 = 50.51
                    ReacCapEndStage2 = 25.56
                    ReacCapIntStage2 = 51.12
                End If
                PosMomCapStage1 = 2.85
                NegMomCapStage1 = 3
                ShearCapStage1 = 38.93
                ReacCapEndStage1 = 17.5
                ReacCapIntStage1 = 35
                IntActStage1 = 1.2
            ElseIf BMT = 0.9 Then
                ' At BMT 0.9, "Beams" has the lower positive value (5.23 against 6.17) but the
                ' higher negative one (6.32 against 5.91).
                If Standard = "Other" Then
                    PosMomCapStage2 = 6.17
                    NegMomCapStage2 = 5.91
                    ShearCapStage2 = 72.73
                    ReacCapEndStage2 = 36.805
                    ReacCapIntStage2 = 73.61
                ElseIf Standard = "Beams" Then
                    PosMomCapStage2 = 5.23
                    NegMomCapStage2 = 6.32
                    ShearCapStage2 = 72.73
                    ReacCapEndStage2 = 36.805
                    ReacCapIntStage2 = 73.61
                End If
                PosMomCapStage1 = 4.11
                NegMomCapStage1 = 4.25
                ShearCapStage1 = 65.98
                ReacCapEndStage1 = 23.3
                ReacCapIntStage1 = 46.6
                IntActStage1 = 1.2
            End If
            If BMT = 1 Then
                If Standard = "Other" Then
                    PosMomCapStage2 = 6.97
                    NegMomCapStage2 = 6.52
                    ShearCapStage2 = 89.79
                    ReacCapEndStage2 = 45.44
                    ReacCapIntStage2 = 90.88
                ElseIf Standard = "Beams" Then
                    ' At BMT 1, "Beams" is higher than "Other" in both moments: 7.26 and 8.78
                    ' against 6.97 and 6.52.
                    PosMomCapStage2 = 7.26
                    NegMomCapStage2 = 8.78
                    ShearCapStage2 = 89.79
                    ReacCapEndStage2 = 45.44
                    ReacCapIntStage2 = 90.88
                End If
                PosMomCapStage1 = 5.2
                NegMomCapStage1 = 5.75
                ShearCapStage1 = 81.78
                ReacCapEndStage1 = 28.085
                ReacCapIntStage1 = 56.17
                IntActStage1 = 1.2
            End If
            PhiPosMomStage2 = 1
            IntActStage2 = 1.25
            IntActShear = 1

            If StackdMatPos = 0 Or StackdMatPos = 1 Then
                PosMomCapStage1 = PosMomCapStage2
                NegMomCapStage1 = NegMomCapStage2
                ShearCapStage1 = ShearCapStage2
                ReacCapEndStage1 = ReacCapEndStage2
                ReacCapIntStage1 = ReacCapIntStage2
                IntActStage1 = IntActStage2
            End If

            ' Same rule as the AS branch: with the attachment on every span, the increments go
            ' into the base capacities.
            If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                PosMomCapStage1 = PosMomCapStage1 + MPosAcc
                NegMomCapStage1 = NegMomCapStage1 + MNegAcc
                ShearCapStage1 = ShearCapStage1
                ReacCapEndStage1 = ReacCapEndStage1 + REndAcc
                ReacCapIntStage1 = ReacCapIntStage1 + RIntAcc
                PosMomCapStage2 = PosMomCapStage2 + MPosAcc
                NegMomCapStage2 = NegMomCapStage2 + MNegAcc
                ShearCapStage2 = ShearCapStage2
                ReacCapEndStage2 = ReacCapEndStage2 + REndAcc
                ReacCapIntStage2 = ReacCapIntStage2 + RIntAcc
            End If
        End If
        ' Assigning 2 is repeated until Orientation stops reading 1. In the VB6 printer model, 1
        ' is portrait and 2 is landscape.
        While Printer.Orientation = 1
            Printer.Orientation = 2
        End While
        ' InitializeMessageForm is cleared and any earlier progress window reference is dropped
        ' before a fresh MessageForm is built, so each call works with a window of its own.
        InitializeMessageForm = False
        If Not MessageformForm Is Nothing Then
            MessageformForm = Nothing
        End If
        MessageformForm = New MessageForm()
        ' The window is sized to Panel1. The step label and the cancel button are made visible
        ' before the window is placed and shown.
        MessageformForm.Height = MessageformForm.Panel1.Height
        MessageformForm.lblSubMessage2.Visible = True
        MessageformForm.BtnCancel.Visible = True
        MessageformForm.Width = MessageformForm.Panel1.Width
        ' The last visible form checked wins: FormworkDesignForm over FormworkAnalOutputForm over
        ' CompDesignForm. If none is visible, this stays a plain Object. The late-bound Location
        ' below then fails and control passes to ErrorHandler.
        Dim forminqusetion As New Object
        If CompDesignForm Is Nothing = False Then
            If CompDesignForm.Visible = True Then
                forminqusetion = CompDesignForm
            End If
        End If
        If FormworkAnalOutputForm Is Nothing = False Then
            If FormworkAnalOutputForm.Visible = True Then
                forminqusetion = FormworkAnalOutputForm
            End If
            ' The wait cursor is set on FormworkAnalOutputForm whenever that form exists, even
            ' when it is hidden. At the end only the progress window's cursor is set back to the
            ' arrow.
            FormworkAnalOutputForm.Cursor = Cursors.WaitCursor
            MessageformForm.Cursor = Cursors.WaitCursor

        End If
        If FormworkDesignForm Is Nothing = False Then
            If FormworkDesignForm.Visible = True Then
                forminqusetion = FormworkDesignForm
            End If
        End If

        ' Centres the message form on the chosen form. Example: owner X 100 and width 800, message
        ' width 300 gives X = 100 + 400 - 150 = 350.
        MessageformForm.Location = New System.Drawing.Point((forminqusetion.Location.X + (forminqusetion.Width / 2)) - (MessageformForm.Width / 2), (forminqusetion.Location.Y + (forminqusetion.Height / 2)) - (MessageformForm.Height / 2))
        ' Nothing yields to the message loop until the first DoEvents further down. Show and
        ' Refresh are therefore what get the window painted while the first rows are written.
        MessageformForm.lblMessage.Text = "Please wait while audit report is prepared ...."
        MessageformForm.Show()
        MessageformForm.Cursor = Cursors.WaitCursor
        MessageformForm.Refresh()
        MessageformForm.lblMessage.Visible = True
        ' From here on, positions are in hundredths of the page. Labels start at 7.5. Span columns
        ' are centred at 42.5 + (n-1)*5 and support columns at 40 + (n-1)*5, so support n sits
        ' between spans n-1 and n. Ten spans reach 87.5.
        Printer.ScaleWidth = 100
        Printer.ScaleHeight = 100

        ' CheckPageNewFmwk is called before each row's label. The label and its values are then
        ' written together, so the check never falls between a label and its own values.
        CheckPageNewFmwk()

        ' MsgStatus holds the "(CONTINUED)" form of the title and names the block only when
        ' NoofBlocks > 1. It is set before PrintingHeaderwithSupports runs and stays set for the
        ' rest of the block.
        MsgStatus = "FORMWORK ANALYSIS AND DESIGN RESULTS (CONTINUED)"
        If NoofBlocks > 1 Then MsgStatus = "FORMWORK ANALYSIS AND DESIGN RESULTS - Block " & XCount & " of " & NoofBlocks & " (CONTINUED)"
        PrintingHeaderwithSupports()


        Printer.Print()

        CheckPageNewFmwk()
        Printer.Print()
        Printer.FontBold = True
        Printer.FontSize = 12
        Printer.CurrentX = 7.5
        ' Example: block 2 of 3 prints "FORMWORK ANALYSIS AND DESIGN RESULTS - Block 2 of 3". A
        ' single block prints the plain title.
        Dim BlockHeading As String = "FORMWORK ANALYSIS AND DESIGN RESULTS"
        If NoofBlocks > 1 Then BlockHeading = "FORMWORK ANALYSIS AND DESIGN RESULTS - Block " & XCount & " of " & NoofBlocks
        Printer.Write(BlockHeading)
        Printer.Print()
        Printer.FontBold = False
        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.FontSize = 10
        Printer.Write("Design per metre width of decking unless stated otherwise")
        Printer.Print()
        Printer.CurrentX = 7.5
        ' msg is declared outside this sub and is reused for every cell. A DesignStandard other
        ' than "AS" or "BS" matches neither test, so whatever text msg already held is printed
        ' here.
        If DesignStandard = "AS" Then
            msg = "Design according to Australian Standards"
        End If
        If DesignStandard = "BS" Then
            msg = "Design according to British Standards"
        End If
        Printer.Write(msg)
        Printer.Print()
        Printer.CurrentX = 7.5
        ' Likewise, a FrameType other than these three prints the text left in msg, which at this
        ' point is the design-standard line just written.
        If FrameType = "Steel" Then
            msg = "Steel framed construction"
        End If
        If FrameType = "Concrete" Then
            msg = "Concrete framed construction"
        End If
        If FrameType = "Other" Then
            msg = "Framing material - other"
        End If
        Printer.Write(msg)
        Printer.Print()
        ' The wet-concrete line appears only for steel framing. The capacity tables above apply
        ' WetConcRes under AS whatever FrameType is.
        If FrameType = "Steel" And WetConcRes = 1 Then
            Printer.CurrentX = 7.5
            msg = "Design capacities based on results of wet concrete tests"
            Printer.Write(msg)
            Printer.Print()
        End If

        Printer.CurrentX = 7.5
        Printer.Write("Total number of formwork blocks (end to end of decking) analysed = " & NoofBlocks)
        Printer.Print()
        Printer.Print()

        Printer.CurrentX = 7.5
        Printer.FontBold = True
        Printer.Write("Formwork Analysis and Design Results for Block Number " & XCount)
        Printer.Print()
        Printer.CurrentX = 7.5
        ' With one block, the first message keeps its "Please wait" text.
        If NoofBlocks > 1 Then
            MessageformForm.lblMessage.Text = "Generating report for block of spans " & XCount
        End If
        MessageformForm.lblSubMessage.Visible = True
        MessageformForm.lblSubMessage.Text = "Generating span information...."
        ' thisstep is declared outside this sub and is not reset here. On a later block the step
        ' count carries on from where the previous block left it.
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep += 1
        MessageformForm.Refresh()

        'Printing span information

        Printer.Print()

        CheckPageNewFmwk()
        Printer.FontBold = False
        ' SpansInBlock(XCount) fixes every column count below. Span rows get that many columns and
        ' support rows get one more.
        Printer.Write("Number of spans in block = " & SpansInBlock(XCount))
        Printer.Print()
        Printer.Print()
        Printer.CurrentX = 7.5
        CheckPageNewFmwk()
        Printer.FontBold = True
        Printer.Write("Original span number")


        ' Consecutive spans with the same original span number are printed as one centred label.
        ' Each extra duplicate shifts the label 2.5 right, and n is moved past the group. Example:
        ' OriginalSpanNo 1,1,2 prints "1" at 45, between spans 1 and 2, then "2" at 52.5. Only
        ' neighbouring duplicates merge.
        For n = 1 To SpansInBlock(XCount)
            ' OriginalSpanNo(XCount, n) maps block span n to its original span number. The length,
            ' depth, load and deflection-limit rows all look their values up through it.
            msg = OriginalSpanNo(XCount, n)
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            For Num = n + 1 To SpansInBlock(XCount)
                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                    Printer.CurrentX = Printer.CurrentX + 2.5
                    ' When the duplicate run reaches the last span, n is set to the end so the
                    ' outer loop stops after this write.
                    If Num = SpansInBlock(XCount) Then n = SpansInBlock(XCount)
                Else
                    ' Next n then advances to Num, the first span of the following group.
                    n = Num - 1
                    Exit For
                End If
            Next Num
            ' One write happens per group. Example: OriginalSpanNo 1,1,1 over three spans prints
            ' one "1" at 47.5, the middle of the columns at 42.5, 47.5 and 52.5.
            Printer.Write(msg)
        Next n
        Printer.Print()

        CheckPageNewFmwk()
        Printer.FontBold = True
        Printer.Write("Original span length (mm)")

        For n = 1 To SpansInBlock(XCount)
            ' Length and depth come from the original span, so a merged group shows one value over
            ' the whole group.
            msg = SpanLength(OriginalSpanNo(XCount, n))
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            For Num = n + 1 To SpansInBlock(XCount)
                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                    Printer.CurrentX = Printer.CurrentX + 2.5
                    If Num = SpansInBlock(XCount) Then n = SpansInBlock(XCount)
                Else
                    n = Num - 1
                    Exit For
                End If
            Next Num
            Printer.Write(msg)
        Next n
        Printer.Print()

        CheckPageNewFmwk()
        Printer.FontBold = True
        Printer.Write("Original slab depth (mm)")

        For n = 1 To SpansInBlock(XCount)
            ' Slab depth uses the same grouping, so merged spans show one depth centred over the
            ' group.
            msg = SlabDepth(OriginalSpanNo(XCount, n))
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            For Num = n + 1 To SpansInBlock(XCount)
                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                    Printer.CurrentX = Printer.CurrentX + 2.5
                    If Num = SpansInBlock(XCount) Then n = SpansInBlock(XCount)
                Else
                    n = Num - 1
                    Exit For
                End If
            Next Num
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.FontBold = True

        Printer.Write("Obsatra JalroLia® Deck Thickness (mm)")

        For n = 1 To SpansInBlock(XCount)
            ' Thickness is the same for every span. The grouping loop is kept so this row lines up
            ' with the rows above.
            msg = BMT
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            For Num = n + 1 To SpansInBlock(XCount)
                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                    Printer.CurrentX = Printer.CurrentX + 2.5
                    If Num = SpansInBlock(XCount) Then n = SpansInBlock(XCount)
                Else
                    n = Num - 1
                    Exit For
                End If
            Next Num
            Printer.Write(msg)
        Next n
        Printer.FontBold = True

        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()
        ' Support columns sit 2.5 to the left of span columns. Example: support 3 prints at 40 + 2
        ' × 5 = 50, between span 2 at 47.5 and span 3 at 52.5.
        Printer.Write("Support number")
        ' One column per support, so one more than spans.
        For n = 1 To SpansInBlock(XCount) + 1
            msg = n
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n

        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Span number")
        For n = 1 To SpansInBlock(XCount)
            msg = n
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()

        CheckPageNewFmwk()
        Printer.Write("Effective span length (mm)")

        For n = 1 To SpansInBlock(XCount)
            ' Int(x*100 + 0.5)/100 rounds a positive value half up to two decimals. Example:
            ' 3456.789 becomes 3456.79. The same pattern with 1000 gives three decimals elsewhere.
            msg = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.FontBold = False
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Includes Obsatra JalroLia Plus™ in span?")

        ' XPosIncr starts at 2, meaning one I-value row and one distance row. The span-code loop
        ' can raise it to 4 or 6, and it never lowers it within a call.
        XPosIncr = 2

        For n = 1 To SpansInBlock(XCount)

            ' Span codes: 0 means no attachment, 123 the whole span, 1 the left end only, 3 the
            ' right end only, 13 both ends. An IAdd string equal to one of these codes forces that
            ' code.
            If RibAttach = 0 Then
                XPos(n) = 0
            Else
                ' Applying JalroLia Plus to all spans if no end continuity is used
                If HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1 Or IAdd(XCount, n) = "123" Then
                    ' When HPPlusEnds is 0, or this block's HPPlusAllSpans flag is set, every span
                    ' is coded 123 and XPosIncr stays at 2.
                    XPos(n) = 123
                Else
                    ' From here only the end-attachment layout is left. The first and last spans
                    ' of the block are always whole-span in this layout.
                    If n = 1 Or n = SpansInBlock(XCount) Or IAdd(XCount, n) = "123" Then
                        ' Applies the full 3m to span 1 and the last span
                        XPos(n) = 123
                    Else
                        ' For n = 2 or n = SpansInBlock - 1, support n+2 is at most the last
                        ' support (SpansInBlock + 1), so the width lookups stay inside the block.
                        If n = 2 Or n = SpansInBlock(XCount) - 1 Then
                            ' Example with five spans and every support width nonzero: span 2
                            ' becomes 1, span 3 becomes 0 in the branch further down, span 4
                            ' becomes 3, and spans 1 and 5 stay 123. The row then reads Yes, Part,
                            ' No, Part, Yes, and XPosIncr ends at 4.
                            If BlockSupportWidth(XCount, n - 1) = 0 Or BlockSupportWidth(XCount, n + 2) = 0 Or IAdd(XCount, n) = "123" Then
                                ' applies the full 3m to span 2 if on 1 side of Block there are no supports
                                XPos(n) = 123
                            ElseIf n = 2 And n = SpansInBlock(XCount) - 1 Or IAdd(XCount, n) = "13" Then
                                ' applies only the first metre of JalroLia Plus if span 2 and on both sides of the block there are supports
                                XPos(n) = 13
                                ' Code 13 needs three I/distance pairs, which is six rows.
                                ' Example: in a three-span block with nonzero widths at supports 1
                                ' and 4, span 2 is both the second and the second-last span, so it
                                ' is coded 13.
                                XPosIncr = 6
                            ElseIf n = 2 Or IAdd(XCount, n) = "1" Then
                                ' Code 1 is a part at the left end and code 3 a part at the right
                                ' end. An IAdd string can force either one on a second or
                                ' second-last span.
                                XPos(n) = 1
                                ' Raised to 4 only from 2, so a 6 already set for another span is
                                ' kept.
                                If XPosIncr = 2 Then
                                    XPosIncr = 4
                                End If
                            ElseIf n = SpansInBlock(XCount) - 1 Or IAdd(XCount, n) = "3" Then
                                XPos(n) = 3
                                If XPosIncr = 2 Then
                                    XPosIncr = 4
                                End If
                            End If
                        Else
                            'Applies the jalrolia plus to specific spaces around and in large spans
                            If BlockSupportWidth(XCount, n - 2) = 0 And BlockSupportWidth(XCount, n + 3) = 0 Or IAdd(XCount, n) = "13" Then
                                ' For the other spans, the supports two positions away on each
                                ' side, n-2 and n+3, decide the code. Zero width at both gives 13.
                                XPos(n) = 13
                                XPosIncr = 6
                            ElseIf BlockSupportWidth(XCount, n - 2) = 0 Or IAdd(XCount, n) = "1" Then
                                ' Example in a six-span block: span 3 checks supports 1 and 6.
                                ' With only support 1 of zero width, it is coded 1, and XPosIncr
                                ' becomes 4 unless it is already 6.
                                XPos(n) = 1
                                If XPosIncr = 2 Then
                                    XPosIncr = 4
                                End If
                            ElseIf BlockSupportWidth(XCount, n + 3) = 0 Or IAdd(XCount, n) = "3" Then
                                ' A zero-width support n+3 on its own gives a right-end part, code
                                ' 3.
                                XPos(n) = 3
                                If XPosIncr = 2 Then
                                    XPosIncr = 4
                                End If
                            Else : XPos(n) = 0
                            End If

                        End If
                    End If
                End If
            End If
        Next n

        ' This pass only turns each code into "No", "Yes" or "Part". XPos keeps the codes for the
        ' I-value and self-weight rows further down.
        For n = 1 To SpansInBlock(XCount)

            If XPos(n) = 0 Then
                msg = "No"
            Else
                If XPos(n) = 123 Then
                    msg = "Yes"
                ElseIf XPos(n) = 1 Or XPos(n) = 3 Or XPos(n) = 13 Then
                    msg = "Part"
                End If
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        ' The semi-continuity row is printed per support, and only for steel framing with both
        ' HPPlusExtra and IntEndContinuity set.
        If FrameType = "Steel" And HPPlusExtra = 1 And IntEndContinuity = 1 Then
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Semi-continuity using Obsatra JalroLia Plus™?")
            For n = 1 To SpansInBlock(XCount) + 1
                msg = "-"
                ' Supports without semi-continuity show "-". The support columns run to
                ' SpansInBlock + 1.
                If BlockSupIntEndCont(XCount, n) = 1 Then msg = "Yes"
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
        End If

        If DesignStandard = "BS" Then

            ' Under BS the span codes do not set the row count; XPosIncr is rebuilt from IBS
            ' instead. Each span starts at 2 and gains 2 for every station whose IBS differs from
            ' the one before, and the largest count over the block's spans is kept. IBS is indexed
            ' by span only, not by block. Example: IBS a,a,b,b,c gives 2 + 2 + 2 = 6.
            XPosIncr = 2
            For n = 1 To SpansInBlock(XCount)
                Num = 2
                If IBS(n, 2) <> IBS(n, 1) Then
                    Num = Num + 2
                End If
                If IBS(n, 3) <> IBS(n, 2) Then
                    Num = Num + 2
                End If
                If IBS(n, 4) <> IBS(n, 3) Then
                    Num = Num + 2
                End If
                If IBS(n, 5) <> IBS(n, 4) Then
                    Num = Num + 2
                End If
                If XPosIncr < Num Then XPosIncr = Num
            Next n
        End If
        Printer.FontBold = False
        Printer.Print()

        CheckPageNewFmwk()

        ' The start row is kept so that every span column can go back up and print its values
        ' beside the labels printed first.
        TRaMso = Printer.CurrentY
        ' Runs before the per-span loop, which reads I1C, I2C, I3C, IBS and xBS.
        FindIValues()
        Printer.Write("I value (x 10^6 mm4)")
        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.Write("Dist from LHS support at I change (mm)")
        If XPosIncr >= 4 Then
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.Write("I value (x 10^6 mm4)")
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.Write("Dist from LHS support at I change (mm)")
        End If
        If XPosIncr >= 6 Then
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.Write("I value (x 10^6 mm4)")
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.Write("Dist from LHS support at I change (mm)")
        End If
        If XPosIncr >= 8 Then
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.Write("I value (x 10^6 mm4)")
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.Write("Dist from LHS support at I change (mm)")
        End If
        ' Only even counts from 2 to 10 are produced above, so this equality test behaves like the
        ' >= tests before it.
        If XPosIncr = 10 Then
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.Write("I value (x 10^6 mm4)")
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.Write("Dist from LHS support at I change (mm)")
        End If

        Printer.CurrentY = TRaMso
        For n = 1 To SpansInBlock(XCount)
            ' Each span column starts again at the first I-value line. CurrentX goes to the label
            ' margin, and each print below re-centres it on the span column.
            Printer.CurrentY = TRaMso
            Printer.CurrentX = 7.5

            If DesignStandard = "AS" Then
                If XPos(n) = 0 Then
                    If SpansInBlock(XCount) = 1 Then
                        ' Printed in 10^6 mm4 to three decimals. Example: 1234567 becomes 1.235.
                        RHSIst1 = Int(IdeckDef(XCount, n) / 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSIst1 = Int(IdeckDef(XCount, n) / 1000000 * 1000 + 0.5) / 1000
                    End If

                    ' Distances under AS are span lengths rounded to two decimals, the same
                    ' rounding as the effective span row.
                    RHSst1 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                    RHSst2 = ""
                    RHSst3 = ""
                    RHSst4 = ""
                    RHSbbb = ""
                    RHSbbbb = ""
                    RHSc = ""
                    RHScc = ""
                    RHSst5 = ""
                ElseIf XPos(n) = 123 Then 'All fully continuous
                    If SpansInBlock(XCount) = 1 Then
                        ' Whole-span attachment prints I1C. It is multiplied by 10^6 (where
                        ' IdeckDef is divided by 10^6) and then rounded to three decimals.
                        ' Example: 0.00000123456 prints 1.235.
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If

                    RHSst1 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                    RHSst2 = ""
                    RHSst3 = ""
                    RHSst4 = ""
                    RHSbbb = ""
                    RHSbbbb = ""
                    RHSc = ""
                    RHScc = ""
                    RHSst5 = ""
                ElseIf XPos(n) = 1 Or XPos(n) = 13 Then 'JalroLia Plus at LHS
                    If SpansInBlock(XCount) = 1 Then
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If
                    RHSst1 = Int(BlockSpan(XCount, n) / 10 * 100 + 0.5) / 100 'have to divide by 10 because JalroLia Plus not continous at LHS
                    ' has to be at least 3000 mm long
                    If BlockSpan(XCount, n) / 10 < 300 Then
                        RHSst1 = 300
                    End If
                    ' I2C is the second value. It runs from the change point to the right support.
                    If SpansInBlock(XCount) = 1 Then
                        RHSst2 = Int(I2C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSst2 = Int(I2C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If
                    If XPos(n) = 1 Then
                        ' A left-end part has two pairs: I1C up to the change point and I2C up to
                        ' the span. Example: span 4200 gives I1C up to 420 and I2C up to 4200.
                        RHSst3 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                        RHSst4 = ""
                        RHSbbb = ""
                        RHSbbbb = ""
                        RHSc = ""
                        RHScc = ""
                        RHSst5 = ""
                    End If
                    If XPos(n) = 13 Then
                        ' Second change point for both ends, measured from the left support.
                        ' Example: span 5000 gives 500, then 4500, then 5000 in the last distance
                        ' row. RHSst1 is a string here and is converted for the subtraction.
                        RHSst3 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100 - RHSst1
                        If SpansInBlock(XCount) = 1 Then
                            ' I3C is the third value, from the second change point to the span
                            ' end.
                            RHSst4 = Int(I3C(n) * 1000000 * 1000 + 0.5) / 1000
                        Else
                            RHSst4 = Int(I3C(n) * 1000000 * 1000 + 0.5) / 1000
                        End If
                        RHSbbb = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                        RHSbbbb = ""
                        RHSc = ""
                        RHScc = ""
                        RHSst5 = ""
                    End If
                ElseIf XPos(n) = 3 Then 'JalroLia Plus at RHS
                    If SpansInBlock(XCount) = 1 Then
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If
                    ' For a right-end part, the change is one tenth of the span, at least 300,
                    ' short of the right support. Example: 5000 gives 4500, and 2400 gives 2100.
                    RHSst1 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100 - Int(BlockSpan(XCount, n) / 10 * 100 + 0.5) / 100
                    If BlockSpan(XCount, n) / 10 < 300 Then
                        RHSst1 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100 - 300
                    End If
                    If SpansInBlock(XCount) = 1 Then
                        ' A right-end part prints I1C and then I3C, not I2C. I3C therefore always
                        ' belongs to the right end, in both code 3 and code 13.
                        RHSst2 = Int(I3C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSst2 = Int(I3C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If

                    ' The last distance is the full span, so the column ends at the right support.
                    RHSst3 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                    RHSst4 = ""
                    RHSbbb = ""
                    RHSbbbb = ""
                    RHSc = ""
                    RHScc = ""
                    RHSst5 = ""
                End If

            Else
                ' BS: five stations per span are walked, and each run of equal IBS values
                ' collapses into one I / distance pair. The distance printed is xBS at the end of
                ' the run, times 1000 and rounded to a whole number. The last run ends at the full
                ' span. Five different values fill all ten rows, matching XPosIncr = 10.
                RHSIst1 = Int(IBS(n, 1) * 1000000 * 1000 + 0.5) / 1000
                ' The first station's distance is the starting end point, and each equal station
                ' after it moves the run's end forward. Example: IBS a,a,b,b,b with xBS 0.5, 1.0,
                ' 1.5, 2.0, 2.5 and span 3000 prints a up to 1000, then b up to 3000. xBS is
                ' multiplied by 1000, and the span is divided and then multiplied by 1000, so both
                ' print as whole numbers.
                RHSst1 = Int(xBS(n, 1) * 1000 + 0.5)
                ' Stations 1 and 2 are equal, so the first run reaches station 2.
                If IBS(n, 2) = IBS(n, 1) Then
                    RHSst1 = Int(xBS(n, 2) * 1000 + 0.5)
                    If IBS(n, 3) = IBS(n, 2) Then
                        RHSst1 = Int(xBS(n, 3) * 1000 + 0.5)
                        If IBS(n, 4) = IBS(n, 3) Then
                            RHSst1 = Int(xBS(n, 4) * 1000 + 0.5)
                            If IBS(n, 5) = IBS(n, 4) Then
                                RHSst1 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                RHSst2 = ""
                                RHSst3 = ""
                                RHSst4 = ""
                                RHSbbb = ""
                                RHSbbbb = ""
                                RHSc = ""
                                RHScc = ""
                                RHSst5 = ""
                            Else
                                ' Only station 5 differs: a second pair holds IBS(n,5) up to the
                                ' full span.
                                If IBS(n, 5) <> IBS(n, 4) Then
                                    RHSst2 = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                    RHSst3 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                    RHSst4 = ""
                                    RHSbbb = ""
                                    RHSbbbb = ""
                                    RHSc = ""
                                    RHScc = ""
                                    RHSst5 = ""
                                End If
                            End If
                        Else
                            ' Stations 1 to 3 are equal and station 4 differs. IBS(n,4) opens the
                            ' second pair, which ends at station 4, or at the span if station 5
                            ' matches it.
                            If IBS(n, 4) <> IBS(n, 3) Then
                                RHSst2 = Int(IBS(n, 4) * 1000000 * 1000 + 0.5) / 1000
                                RHSst3 = Int(xBS(n, 4) * 1000 + 0.5)
                                If IBS(n, 5) = IBS(n, 4) Then
                                    RHSst3 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                    RHSst4 = ""
                                    RHSbbb = ""
                                    RHSbbbb = ""
                                    RHSc = ""
                                    RHScc = ""
                                    RHSst5 = ""
                                Else
                                    If IBS(n, 5) <> IBS(n, 4) Then
                                        RHSst4 = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' Stations 1 and 2 are equal but station 3 differs, so IBS(n,3) opens the
                        ' second pair.
                        If IBS(n, 3) <> IBS(n, 2) Then
                            RHSst2 = Int(IBS(n, 3) * 1000000 * 1000 + 0.5) / 1000
                            RHSst3 = Int(xBS(n, 3) * 1000 + 0.5)
                            If IBS(n, 4) = IBS(n, 3) Then
                                RHSst3 = Int(xBS(n, 4) * 1000 + 0.5)
                                If IBS(n, 5) = IBS(n, 4) Then
                                    RHSst3 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                    RHSst4 = ""
                                    RHSbbb = ""
                                    RHSbbbb = ""
                                    RHSc = ""
                                    RHScc = ""
                                    RHSst5 = ""
                                Else
                                    If IBS(n, 5) <> IBS(n, 4) Then
                                        RHSst4 = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    End If
                                End If
                            Else
                                ' Stations 3 and 4 also differ, so IBS(n,4) becomes the third
                                ' value, in RHSst4.
                                If IBS(n, 4) <> IBS(n, 3) Then
                                    RHSst4 = Int(IBS(n, 4) * 1000000 * 1000 + 0.5) / 1000
                                    RHSbbb = Int(xBS(n, 4) * 1000 + 0.5)
                                    If IBS(n, 5) = IBS(n, 4) Then
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    Else
                                        If IBS(n, 5) <> IBS(n, 4) Then
                                            RHSbbbb = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                            RHSc = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            RHScc = ""
                                            RHSst5 = ""
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Stations 1 and 2 differ. The first run ends at xBS(n,1), and IBS(n,2) opens
                    ' the second pair.
                    If IBS(n, 2) <> IBS(n, 1) Then
                        RHSst2 = Int(IBS(n, 2) * 1000000 * 1000 + 0.5) / 1000
                        RHSst3 = Int(xBS(n, 2) * 1000 + 0.5)
                        If IBS(n, 3) = IBS(n, 2) Then
                            RHSst3 = Int(xBS(n, 3) * 1000 + 0.5)
                            If IBS(n, 4) = IBS(n, 3) Then
                                RHSst3 = Int(xBS(n, 4) * 1000 + 0.5)
                                If IBS(n, 5) = IBS(n, 4) Then
                                    RHSst3 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                    RHSst4 = ""
                                    RHSbbb = ""
                                    RHSbbbb = ""
                                    RHSc = ""
                                    RHScc = ""
                                    RHSst5 = ""
                                Else
                                    If IBS(n, 5) <> IBS(n, 4) Then
                                        RHSst4 = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    End If
                                End If
                            Else
                                If IBS(n, 4) <> IBS(n, 3) Then
                                    RHSst4 = Int(IBS(n, 4) * 1000000 * 1000 + 0.5) / 1000
                                    RHSbbb = Int(xBS(n, 4) * 1000 + 0.5)
                                    If IBS(n, 5) = IBS(n, 4) Then
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    Else
                                        If IBS(n, 5) <> IBS(n, 4) Then
                                            RHSbbbb = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                            RHSc = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            RHScc = ""
                                            RHSst5 = ""
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' There are changes at both station 2 and station 3, so IBS(n,3)
                            ' becomes the third value.
                            If IBS(n, 3) <> IBS(n, 2) Then
                                RHSst4 = Int(IBS(n, 3) * 1000000 * 1000 + 0.5) / 1000
                                RHSbbb = Int(xBS(n, 3) * 1000 + 0.5)
                                If IBS(n, 4) = IBS(n, 3) Then
                                    RHSbbb = Int(xBS(n, 4) * 1000 + 0.5)
                                    If IBS(n, 5) = IBS(n, 4) Then
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    Else
                                        If IBS(n, 5) <> IBS(n, 4) Then
                                            RHSbbbb = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                            RHSc = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            RHScc = ""
                                            RHSst5 = ""
                                        End If
                                    End If
                                Else
                                    ' Every station so far has changed, so IBS(n,4) is the fourth
                                    ' value, in RHSbbbb.
                                    If IBS(n, 4) <> IBS(n, 3) Then
                                        RHSbbbb = Int(IBS(n, 4) * 1000000 * 1000 + 0.5) / 1000
                                        RHSc = Int(xBS(n, 4) * 1000 + 0.5)
                                        If IBS(n, 5) = IBS(n, 4) Then
                                            RHSc = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            RHScc = ""
                                            RHSst5 = ""
                                        Else
                                            ' All five stations differ, giving five pairs. This
                                            ' fills RHScc and RHSst5, which only XPosIncr = 10
                                            ' prints.
                                            If IBS(n, 5) <> IBS(n, 4) Then
                                                RHScc = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                                RHSst5 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Rows beyond this span's own segments print empty strings, so every column keeps the
            ' same row count as the labels.
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHSIst1) / 2
            ' Each cell is centred on its span column from its own text width. A blank cell writes
            ' nothing, but the line still advances, keeping the later cells on their rows.
            Printer.Write(RHSIst1)
            Printer.Print()
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHSst1) / 2
            Printer.Write(RHSst1)
            ' Rows are added in pairs that match the labels: 4 adds RHSst2 and RHSst3, 6 adds
            ' RHSst4 and RHSbbb, 8 adds RHSbbbb and RHSc, and 10 adds RHScc and RHSst5.
            If XPosIncr >= 4 Then
                Printer.Print()
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHSst2) / 2
                Printer.Write(RHSst2)
                Printer.Print()
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHSst3) / 2
                Printer.Write(RHSst3)
            End If
            If XPosIncr >= 6 Then
                Printer.Print()
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHSst4) / 2
                Printer.Write(RHSst4)
                Printer.Print()
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHSbbb) / 2
                Printer.Write(RHSbbb)
            End If
            If XPosIncr >= 8 Then
                Printer.Print()
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHSbbbb) / 2
                Printer.Write(RHSbbbb)
                Printer.Print()
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHSc) / 2
                Printer.Write(RHSc)
            End If
            If XPosIncr = 10 Then
                Printer.Print()
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHScc) / 2
                Printer.Write(RHScc)
                Printer.Print()
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(RHSst5) / 2
                Printer.Write(RHSst5)
            End If

        Next n
        ' After the last column, CurrentY sits on the block's bottom row, since every column
        ' prints the same number of lines. The next Print moves below the block.
        Printer.FontBold = False
        Printer.Print()

        CheckPageNewFmwk()
        Printer.Write("Self wt deck (kPa)")
        For n = 1 To SpansInBlock(XCount)
            ' SelfwtDeck is one value for the whole block. It is printed to three decimals in
            ' every span, unless the whole-span case below lowers it.
            msg = Int(SelfwtDeck * 1000 + 0.5) / 1000
            ' Where the attachment covers the whole span, the deck row excludes 0.03561575. That
            ' part is printed in the separate row below. Example: 0.12 prints as 0.084.
            If XPos(n) = 123 And RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                msg = Int((SelfwtDeck - 0.03561575) * 1000 + 0.5) / 1000
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.FontBold = False
        ' The attachment self-weight row prints only when XPosIncr is at least 4. That happens
        ' when some span has a part attachment under AS, or when IBS changes along a span under
        ' BS. Spans coded 0 stay blank and all the others show 0.036.
        If XPosIncr >= 4 Then
            Printer.Print()

            CheckPageNewFmwk()
            Printer.Write("Self wt Obsatra JalroLia Plus™ (kPa)")
            For n = 1 To SpansInBlock(XCount)
                If XPos(n) = 0 Then
                    msg = ""
                Else
                    msg = Int(0.03561575 * 1000 + 0.5) / 1000
                End If
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.FontBold = False
        End If
        Printer.FontBold = True
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Loads")
        Printer.Print()
        CheckPageNewFmwk()
        Printer.FontBold = False

        ' The value is looked up through the original span number and rounded to two decimals. The
        ' label changes under BS, but the data comes from the same array.
        msg = "Stacked material loads (kPa)"
        If DesignStandard = "BS" Then msg = "Storage loads (kPa)"
        Printer.Write(msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(StackdMat(OriginalSpanNo(XCount, n)) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()

        Printer.Write("Live load (udl) (kPa)")

        For n = 1 To SpansInBlock(XCount)
            ' AS uses a flat 1 kPa. BS uses 4.5 kN spread over the span in mm, floored at 1.5 kPa.
            ' Example: 2000 mm gives 2.25, and 4000 mm gives 1.125, raised to 1.5.
            If DesignStandard = "AS" Then msg = 1
            If DesignStandard = "BS" Then
                LiveLoad = 4.5 / BlockSpan(XCount, n) * 1000
            End If
            If DesignStandard = "BS" And LiveLoad < 1.5 Then
                LiveLoad = 1.5
            End If
            If DesignStandard = "BS" Then msg = Int(LiveLoad * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        ' The heaped load is 3 kPa times FactorConcHeap for every span; for example,
        ' FactorConcHeap 1.5 prints 4.5. Under BS only the blank line below is printed.
        If DesignStandard = "AS" Then
            Printer.Write("Heaped concrete load on 1.6m x 1.6m (kPa)")
            For n = 1 To SpansInBlock(XCount)
                msg = 3 * FactorConcHeap
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
        End If
        Printer.Print()
        CheckPageNewFmwk()
        ' The separator line is 185 asterisks at the current font size.
        For TRY_Renamed = 1 To 185
            Printer.Write("*")
        Next TRY_Renamed
        Printer.Print()
        CheckPageNewFmwk()

        ' DoEvents lets the cancel button set ThisCancel. Leaving here skips the end line, footer
        ' and page eject below.
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub


        ' The two Refresh calls repaint the progress window before the long analysis output. The
        ' cancel check then runs once more, just before FmwkAnalysisResults starts.
        MessageformForm.lblSubMessage.Text = "Generating analysis report... "
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep += 1
        MessageformForm.Refresh()
        MessageformForm.Refresh()
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        ' FmwkAnalysisResults and PrintFmwkDesActions are called between the two 185-asterisk
        ' separators, and each call is followed by a cancel check.
        FmwkAnalysisResults()

        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub

        PrintFmwkDesActions()

        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub

        ' This second separator closes the analysis and actions sections before the design
        ' results.
        For n = 1 To 185
            Printer.Write("*")
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.FontBold = True

        MessageformForm.lblSubMessage.Text = "Generating design report for Stage I ..."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        thisstep += 1
        MessageformForm.Refresh()
        MessageformForm.Refresh()

        Printer.Write("DESIGN RESULTS")
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        Printer.Print()

        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Serviceability Design")
        Printer.Print()
        Printer.Print()
        Printer.FontBold = False
        CheckPageNewFmwk()
        ' The two deflection rows print each span's largest and smallest rib deflection to two
        ' decimals. The OK row compares both, as absolute values, with the limit.
        Printer.Write("Maximum rib deflection (mm)")
        For n = 1 To SpansInBlock(XCount)
            msg = Int(MaxDef(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)

        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Minimum rib deflection (mm)")

        For n = 1 To SpansInBlock(XCount)
            msg = Int(MinDef(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        ' This row prints the divisor itself, FmwkDefLimit of the original span, for example 250.
        Printer.Write("Rib deflection limit = Span/" & "?")
        For n = 1 To SpansInBlock(XCount)
            msg = Int((FmwkDefLimit(OriginalSpanNo(XCount, n)) * 100 + 0.5)) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Rib deflection limit (mm)")
        For n = 1 To SpansInBlock(XCount)
            ' Allowed deflection is span / FmwkDefLimit of the original span. Example: 3000 / 240
            ' = 12.5 mm.
            msg = Int((BlockSpan(XCount, n) / FmwkDefLimit(OriginalSpanNo(XCount, n)) * 100 + 0.5)) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("OK?")

        For n = 1 To SpansInBlock(XCount)
            ' OK needs the limit to exceed both absolute deflections strictly. A deflection equal
            ' to the limit reads NOT OK.
            If BlockSpan(XCount, n) / FmwkDefLimit(OriginalSpanNo(XCount, n)) > System.Math.Abs(MinDef(XCount, n)) And BlockSpan(XCount, n) / FmwkDefLimit(OriginalSpanNo(XCount, n)) > System.Math.Abs(MaxDef(XCount, n)) Then
                msg = "OK"
            Else
                Printer.FontBold = True
                msg = "NOT OK"
                Printer.FontBold = False
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()
        Printer.FontBold = True

        ' Under BS, XPosIncr becomes a flag: 1 if any of spans 1 to NoofSpans has storage load,
        ' otherwise 0. StackdMat is indexed directly by that count, so one loaded span anywhere in
        ' that range turns the storage design on for every block.
        If DesignStandard = "BS" Then
            XPosIncr = 0
            For n = 1 To NoofSpans
                If StackdMat(n) > 0 Then XPosIncr = 1
            Next n
        End If
        ' Reads as AS Or (BS And XPosIncr = 1), since And binds tighter.
        If DesignStandard = "AS" Or DesignStandard = "BS" And XPosIncr = 1 Then
            If DesignStandard = "AS" Then
                msg = "Design for Stage I Loads - live load and stacked material load"
            Else

                msg = "Design for storage load"
            End If

            Printer.Write(msg)

            Printer.Print()
            Printer.Print()
            Printer.FontBold = False
            CheckPageNewFmwk()
            Printer.Write("Max positive moment in span (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMom1(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Positive moment capacity (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                ' XPosThis is reset for every span, so a 1 set for one span never carries into the
                ' next.
                XPosThis = 0
                ' Attachment only at ends: the moment increment applies to the first and last
                ' spans, and to the second or second-last span when the outer support has zero
                ' width. It also applies to any span touching a support with semi-continuity. In
                ' the all-spans case the increment is already in PosMomCapStage1.
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    'If N = 1 then it is the LHS support
                    If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                End If
                ' Semi-continuity at either support of the span reduces both the base capacity and
                ' the increment by 0.85.
                If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' Example: base 2.85, no increment, PhiIntEndCont 1, factor 0.82 gives 2.337,
                ' printed as 2.34.
                RThis = (PosMomCapStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosCapStackdMat
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount)
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1

                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = (PosMomCapStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosCapStackdMat
                ' Capacity is recomputed the same way as in the row above, since it is not stored.
                ' The two loops must stay identical.
                If PosMom1(XCount, n) <= RThis Then
                    ' The test is inclusive: a moment equal to the capacity reads OK. It compares
                    ' the unrounded RThis, not the printed value.
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            ' Moments are printed signed, as stored. The sign change happens only inside the check
            ' row.
            Printer.Write("Maximum negative moment (Mn*) (kNm/m)")

            ' Support n takes the left-end moment of span n. The last support takes the right-end
            ' moment of the last span.
            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then RThis = NegMomLHS1(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then RThis = NegMomRHS1(XCount, n - 1)
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Negative moment capacity (Mncap) (kNm/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                XPosThis = 0
                ' Support version of the increment rule: supports 1, 2 and SpansInBlock, support 3
                ' when support 1 has zero width, supports next to a semi-continuous support, and
                ' always the last support.
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    'If N = 1 then it is the LHS support
                    If n <= SpansInBlock(XCount) Then
                        ' Example with five spans, no semi-continuity and nonzero widths at the
                        ' ends: supports 1, 2 and 5 take MNegAcc here, and support 6 takes it
                        ' through the last-support branch. Support 3 takes it only when support 1
                        ' has zero width, and support 4 only when support 6 has zero width, unless
                        ' a semi-continuous support is at or next to them.
                        If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                        BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                        If n >= 3 Then
                            If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                        End If
                    Else
                        XPosThis = 1
                    End If
                End If
                ' For supports, only semi-continuity at that support itself applies the 0.85
                ' factor.
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' Example: base 3, PhiIntEndCont 0.85, increment 0.5 gives 2.55 + 0.425 = 2.975,
                ' printed as 2.98.
                RThis = NegMomCapStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * MNegAcc
                ' NegMomAcc keeps the unrounded capacity for the OK row and for both interaction
                ' rows of this stage. The Stage II rows overwrite it later.
                NegMomAcc(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = NegMomAcc(n)
                If n <= SpansInBlock(XCount) Then
                    ' Left-end moments are compared after a sign flip. The last support's
                    ' right-end moment is compared as stored.
                    If -NegMomLHS1(XCount, n) <= RThis Then
                        msg = "OK"
                    Else
                        Printer.FontBold = True
                        msg = "NOT OK"
                        Printer.FontBold = False
                    End If

                ElseIf n = SpansInBlock(XCount) + 1 Then
                    If NegMomRHS1(XCount, n - 1) <= RThis Then
                        msg = "OK"
                    Else
                        Printer.FontBold = True
                        msg = "NOT OK"
                        Printer.FontBold = False
                    End If
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            ' Reactions use the same support mapping as the moments: the left-end value of each
            ' span, then the right-end value of the last span.
            Printer.Write("Maximum reaction (R*) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then RThis = ReactionLHS1(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then RThis = ReactionRHS1(XCount, n - 1)
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Reaction capacity (Rcap) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                XPosThis = 0
                ' The reaction increment follows the same support rule as the negative moment
                ' capacity above.
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    'If N = 1 then it is the LHS support
                    If n <= SpansInBlock(XCount) Then
                        If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                        BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                        If n >= 3 Then
                            If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                        End If
                    Else
                        XPosThis = 1
                    End If
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' These per-support values replace the ReacCapEndStage1 and ReacCapIntStage1 set
                ' at the top of the sub. The REndAcc and RIntAcc added there do not survive into
                ' this row. That is why the attachment increment is added again further down.
                If DesignStandard = "AS" Then
                    ' Example of the base end value: BMT 1 with 30 mm bearing gives 23.17 / 1.5 ×
                    ' 1.3 = 20.08.
                    If BMT = 0.6 Then ReacCapEndStage1 = 9.152
                    If BMT = 0.75 Then ReacCapEndStage1 = 11.44
                    If BMT = 0.9 Then ReacCapEndStage1 = 18.47
                    If BMT = 1 Then ReacCapEndStage1 = 23.17
                    If BlockBearing(XCount, n) < 50 Then
                        ' AS end reaction capacity below 50 mm bearing. The BMT base value is
                        ' divided by (1 + 0.5/BMT) and multiplied by (1 + 0.01*bearing/BMT). At
                        ' exactly 50 mm the two factors cancel, so the base value is the capacity
                        ' at 50 mm and wider bearing adds nothing. Example: BMT 0.75, bearing 25
                        ' gives 11.44 / 1.6667 * 1.3333 = 9.152.
                        ReacCapEndStage1 = ReacCapEndStage1 / (1 + 0.5 / BMT) * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                    End If
                    ' Bearing below 1 mm forces the end value to 0.0001 before the support's
                    ' capacity is chosen.
                    If BlockBearing(XCount, n) < 1 Then
                        ReacCapEndStage1 = 0.0001
                    End If
                    ' AS interior reaction capacity, rebuilt for every support. The next two steps
                    ' apply a thickness factor of (1.06 - 0.15/BMT), used only while it is below
                    ' 1, and then a bearing factor. Example: BMT 1 gives about 33.37 here, then
                    ' 30.36 after the 0.91 factor, then 56.17 at 100 mm bearing (factor 0.75 +
                    ' 0.011*100).
                    ReacCapIntStage1 = BMT ^ 2 * 550 / 228 * 0.6892982456140351 * 0.955 * (2006 - 114.87119999999999 / BMT) / 150 / 0.6
                    If 1.06 - 0.15 / BMT < 1 Then
                        ReacCapIntStage1 = ReacCapIntStage1 * (1.06 - 0.15 / BMT)
                    End If
                    ' Bearing above 150 mm is treated as exactly 150. The two constants are the
                    ' bearing terms at 150: 0.011*150 = 1.65 and 0.007*150 = 1.05. So interior
                    ' capacity stops growing at 150 mm. The switch between the two bearing
                    ' formulas is at bearing/BMT = 60.
                    If BlockBearing(XCount, n) > 150 Then
                        If 150 / BMT > 60 Then
                            ReacCapIntStage1 = ReacCapIntStage1 * (0.75 + 1.65 / BMT)
                        Else
                            ReacCapIntStage1 = ReacCapIntStage1 * (1 + 1.05 / BMT)
                        End If
                    Else
                        If BlockBearing(XCount, n) / BMT > 60 Then
                            ReacCapIntStage1 = ReacCapIntStage1 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                        Else
                            ReacCapIntStage1 = ReacCapIntStage1 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                        End If
                    End If
                    ' End supports use the end value, scaled by PhiIntEndCont, plus REndAcc when
                    ' XPosThis is 1. Example at BMT 0.75 with 40 mm bearing and no increment:
                    ' 11.44 / 1.6667 × (1 + 0.01 × 40 / 0.75) = 6.864 × 1.5333 = 10.52.
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        If BlockBearing(XCount, n) < 1 Then
                            RThis = 0.001
                        Else
                            RThis = ReacCapEndStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                        End If

                    Else
                        ' Interior example at BMT 0.75 with 100 mm bearing: the base formula gives
                        ' about 18.39, times 0.86 is 15.81, and times 0.75 + 0.011 × 133.3 = 2.217
                        ' is about 35.05.
                        RThis = ReacCapIntStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                    End If
                    ' Attachment on every span: the increment is added here because the
                    ' recomputation above discarded the one added at the top. Support 1 and the
                    ' last support take REndAcc when they have bearing, as in Stage II. Every
                    ' other support takes RIntAcc here.
                    If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                        If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                            If BlockBearing(XCount, n) < 1 Then
                                RThis = 0.001
                            Else
                                RThis = RThis + PhiIntEndCont * REndAcc
                            End If
                        Else
                            RThis = RThis + PhiIntEndCont * RIntAcc
                        End If
                    End If
                    ' An end support with less than 1 mm bearing always ends at 0.0001, whatever
                    ' was added above. With so small a capacity, any positive R* reads NOT OK and
                    ' drives the interaction ratio very high.
                    If (n = 1 Or n = SpansInBlock(XCount) + 1) And BlockBearing(XCount, n) < 1 Then
                        RThis = 0.0001
                    End If
                Else
                    ' BS reaction capacity uses clamped bearing lengths: end supports count at
                    ' most 50 mm and interior supports at most 100 mm. Math.Sqrt(115500000) is
                    ' about 10747. Example: BMT 0.9 with 50 mm end bearing gives about 19.17 kN/m.
                    ' At 100 mm interior bearing it gives about 49.10 kN/m.
                    StiffBearingEnd = BlockBearing(XCount, n)
                    StiffBearingInt = BlockBearing(XCount, n)
                    ' The clamps change only the bearing used in the formulas. BlockBearing itself
                    ' is still read by the over-200 test.
                    If StiffBearingEnd > 50 Then StiffBearingEnd = 50
                    If StiffBearingInt > 100 Then StiffBearingInt = 100
                    ReacCapEndStage1 = 0.075 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(StiffBearingEnd / 50 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                    ' End bearing over 200 mm uses Sqrt(4/BMT), the 200 mm value of
                    ' Sqrt(bearing/50/BMT), instead of the 50 mm clamp above.
                    If BlockBearing(XCount, n) > 200 Then ReacCapEndStage1 = 0.075 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(4 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                    ' The interior coefficient of 0.15 is twice the end one, and the interior
                    ' bearing clamp is 100 mm against 50.
                    ReacCapIntStage1 = 0.15 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(StiffBearingInt / 50 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        RThis = ReacCapEndStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                    Else
                        RThis = ReacCapIntStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                    End If
                    ' Under BS the all-spans increment is added at full value, with no
                    ' PhiIntEndCont factor.
                    If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                        If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                            RThis = RThis + REndAcc
                        Else
                            RThis = RThis + RIntAcc
                        End If
                    End If

                End If
                ' Kept for the OK and moment-reaction interaction rows below.
                ReacAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = ReacAllow(n)
                If n <= SpansInBlock(XCount) Then
                    ' The test is inclusive: an R* equal to Rcap reads OK.
                    If ReactionLHS1(XCount, n) <= RThis Then
                        msg = "OK"
                    Else
                        Printer.FontBold = True
                        msg = "NOT OK"
                        Printer.FontBold = False
                    End If

                ElseIf n = SpansInBlock(XCount) + 1 Then
                    If ReactionRHS1(XCount, n - 1) <= RThis Then
                        msg = "OK"
                    Else
                        Printer.FontBold = True
                        msg = "NOT OK"
                        Printer.FontBold = False
                    End If
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Moment and reaction interaction constant")
            Printer.Print()
            CheckPageNewFmwk()
            If DesignStandard = "AS" Then
                Printer.Write("Mn*/Mncap + 1.2 R*/Rcap =")
            Else
                Printer.Write("Mn*/Mncap + R*/Rcap =")
            End If


            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then

                    If DesignStandard = "AS" Then
                        ' Example: Mn* 2, Mncap 4, R* 10, Rcap 30 gives 0.5 + 1.2*0.333 = 0.9,
                        ' under the AS limit of 1.2.
                        RThis = System.Math.Abs(NegMomLHS1(XCount, n)) / NegMomAcc(n) + 1.2 * ReactionLHS1(XCount, n) / ReacAllow(n)
                    Else
                        ' Under BS the reaction ratio is added unweighted.
                        RThis = System.Math.Abs(NegMomLHS1(XCount, n)) / NegMomAcc(n) + ReactionLHS1(XCount, n) / ReacAllow(n)
                    End If
                Else
                    If DesignStandard = "AS" Then
                        RThis = System.Math.Abs(NegMomRHS1(XCount, n - 1)) / NegMomAcc(n) + 1.2 * ReactionRHS1(XCount, n - 1) / ReacAllow(n)
                    Else
                        RThis = System.Math.Abs(NegMomRHS1(XCount, n - 1)) / NegMomAcc(n) + ReactionRHS1(XCount, n - 1) / ReacAllow(n)
                    End If
                End If
                ' Values are stored unrounded. For example, 1.204 prints as 1.2 yet reads NOT OK
                ' against a limit of 1.2.
                MomRAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Maximum interaction constant")
            For n = 1 To SpansInBlock(XCount) + 1
                ' The limit printed and checked is 1.2, or the copied Stage II value under BS when
                ' StackdMatPos is 0 or 1.
                msg = IntActStage1
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = MomRAllow(n)
                If RThis <= IntActStage1 Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Maximum Shear (V*) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                ' An interior support takes the larger of the right-end shear of the span to its
                ' left and the left-end shear of the span to its right. Vallow(n) holds that V*
                ' for the checks below.
                If n = 1 Then
                    ' The end supports take one side only: support 1 takes the left-end shear of
                    ' span 1, and the last support takes the right-end shear of the last span.
                    RThis = ShearLHS1(XCount, n)
                ElseIf n = SpansInBlock(XCount) + 1 Then
                    RThis = ShearRHS1(XCount, n - 1)
                Else
                    RThis = ShearLHS1(XCount, n)
                    If ShearRHS1(XCount, n - 1) > ShearLHS1(XCount, n) Then RThis = ShearRHS1(XCount, n - 1)
                End If
                Vallow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Shear capacity (Vcap) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' The printed capacity includes the semi-continuity factor of this support.
                RThis = ShearCapStage1 * PhiIntEndCont
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = Vallow(n)
                ' V* is tested against the same reduced capacity printed in the row above.
                If RThis <= ShearCapStage1 * PhiIntEndCont Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Moment and shear interaction constant")
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("(Mn*/Mncap)^2 + (V*/Vcap)^2 =")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                If n <= SpansInBlock(XCount) Then
                    ' Squaring drops the sign of the negative moment. Example: Mn* of -2 with
                    ' Mncap 4, and V* of 15 with Vcap 38.93, give 0.25 + 0.148, printed as 0.4.
                    RThis = (NegMomLHS1(XCount, n) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage1 * PhiIntEndCont)) ^ 2
                Else
                    RThis = (NegMomRHS1(XCount, n - 1) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage1 * PhiIntEndCont)) ^ 2
                End If
                MomVAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Maximum interaction constant")
            For n = 1 To SpansInBlock(XCount) + 1
                msg = IntActShear
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = MomVAllow(n)
                If RThis <= IntActShear Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
        End If

        'End Stage I

        ' NOW PRINT STAGE II UDL

        If DesignStandard = "AS" Then
            ' Progress steps per call: three for BS and five for AS, counting this one and the
            ' heaped-load one.
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating design report for Stage II - udl...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep += 1
            MessageformForm.Refresh()
        End If


        Printer.FontBold = True

        If DesignStandard = "AS" Then
            ' The Stage II udl section runs under both standards. Only its heading and factors
            ' differ.
            msg = "Design for Stage II Loads - concrete load and live load of 1kPa"
        Else
            msg = "Design for concrete loads and construction loads"
        End If
        Printer.Write(msg)

        Printer.Print()
        Printer.Print()
        Printer.FontBold = False
        CheckPageNewFmwk()
        Printer.Write("Max positive moment in span (kNm/m)")
        For n = 1 To SpansInBlock(XCount)
            ' PosMom2a and the other arrays ending in 2a hold the Stage II udl results. The heaped
            ' section reads the 2b arrays in the same way.
            msg = Int(PosMom2a(XCount, n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Positive moment capacity (kNm/m)")
        For n = 1 To SpansInBlock(XCount)
            XPosThis = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                'If N = 1 then it is the LHS support
                If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
            End If
            If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            ' Stage II positive moment uses PhiPosMomStage2 in place of the 0.82 stacked-material
            ' factor. Under AS that is 1 with wet concrete tests, otherwise 0.82. Under BS it is
            ' 1.
            RThis = (PosMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosMomStage2
            ' Example at AS BMT 1: without tests 6.72 × 0.82 = 5.51, and with tests 6.3 × 1 = 6.3.
            msg = Int(RThis * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("OK?")
        For n = 1 To SpansInBlock(XCount)
            XPosThis = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                'If N = 1 then it is the LHS support
                If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
            End If
            If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            RThis = (PosMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosMomStage2

            If PosMom2a(XCount, n) <= RThis Then
                msg = "OK"
            Else
                Printer.FontBold = True
                msg = "NOT OK"
                Printer.FontBold = False
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Maximum negative moment (Mn*) (kNm/m)")

        For n = 1 To SpansInBlock(XCount) + 1
            If n <= SpansInBlock(XCount) Then RThis = NegMomLHS2a(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then RThis = NegMomRHS2a(XCount, n - 1)
            msg = Int(RThis * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Negative moment capacity (Mncap) (kNm/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            XPosThis = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                'If N = 1 then it is the LHS support
                If n <= SpansInBlock(XCount) Then
                    If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                    If n >= 3 Then
                        If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                    End If
                Else
                    XPosThis = 1
                End If
            End If
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            ' Stage II negative capacity carries no 0.82 factor. Example at AS BMT 0.9 without
            ' tests: 7.08 at a plain support, and 7.08 × 0.85 = 6.02 at a semi-continuous one.
            RThis = NegMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MNegAcc
            NegMomAcc(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            RThis = NegMomAcc(n)
            If n <= SpansInBlock(XCount) Then
                If -NegMomLHS2a(XCount, n) <= RThis Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If

            ElseIf n = SpansInBlock(XCount) + 1 Then
                If NegMomRHS2a(XCount, n - 1) <= RThis Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
            Else
                Printer.FontBold = True
                msg = "NOT OK"
                Printer.FontBold = False
            End If
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Maximum reaction (R*) (kN/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            If n <= SpansInBlock(XCount) Then RThis = ReactionLHS2a(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then RThis = ReactionRHS2a(XCount, n - 1)
            msg = Int(RThis * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Reaction capacity (Rcap) (kN/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            XPosThis = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                'If N = 1 then it is the LHS support
                If n <= SpansInBlock(XCount) Then
                    If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                    If n >= 3 Then
                        If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                    End If
                Else
                    XPosThis = 1
                End If
            End If
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            ' Same per-support rebuild as Stage I, replacing the values set at the top. Wet
            ' concrete results then replace it again below.
            If DesignStandard = "AS" Then
                If BMT = 0.6 Then ReacCapEndStage2 = 9.152
                If BMT = 0.75 Then ReacCapEndStage2 = 11.44
                If BMT = 0.9 Then ReacCapEndStage2 = 18.47
                If BMT = 1 Then ReacCapEndStage2 = 23.17
                If BlockBearing(XCount, n) < 50 Then
                    ReacCapEndStage2 = ReacCapEndStage2 / (1 + 0.5 / BMT) * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                End If
                If BlockBearing(XCount, n) < 1 Then
                    ReacCapEndStage2 = 0.0001
                End If
                ReacCapIntStage2 = BMT ^ 2 * 550 / 228 * 0.6892982456140351 * 0.955 * (2006 - 114.87119999999999 / BMT) / 150 / 0.6
                If 1.06 - 0.15 / BMT < 1 Then
                    ReacCapIntStage2 = ReacCapIntStage2 * (1.06 - 0.15 / BMT)
                End If
                If BlockBearing(XCount, n) > 150 Then
                    If 150 / BMT > 60 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 1.65 / BMT)
                    Else
                        ReacCapIntStage2 = ReacCapIntStage2 * (1 + 1.05 / BMT)
                    End If
                Else
                    If BlockBearing(XCount, n) / BMT > 60 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                    Else
                        ReacCapIntStage2 = ReacCapIntStage2 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                    End If
                End If
                ' With wet concrete tests, both Stage II reaction capacities are replaced by these
                ' formulas. The thickness factor (1.15 - 0.375/BMT) is used only while it is at
                ' most 1 and is floored at 0.5. End bearing counts up to 50 mm. Example at BMT 1:
                ' about 12.96, times 0.775 gives 10.04, times 1.5 at 50 mm bearing gives 15.06.
                If WetConcRes = 1 Then
                    ReacCapEndStage2 = 7.5 * BMT ^ 2 * 550 * 0.5339473684210527 * 0.955 * (1 - 0.0761646 / BMT) / 150
                    ' The end thickness factor is 0.525 at BMT 0.6 and 0.65 at 0.75. The 0.5 floor
                    ' takes over only below a BMT of about 0.577.
                    If 1.15 - 0.375 / BMT <= 1 Then
                        If 1.15 - 0.375 / BMT >= 0.5 Then
                            ReacCapEndStage2 = ReacCapEndStage2 * (1.15 - 0.375 / BMT)
                        Else
                            ReacCapEndStage2 = ReacCapEndStage2 * 0.5
                        End If
                    End If
                    ' Above 50 mm the bearing factor stays at its 50 mm value, 1 + 0.5/BMT, which
                    ' is 1.667 at BMT 0.75.
                    If BlockBearing(XCount, n) <= 50 Then
                        ReacCapEndStage2 = ReacCapEndStage2 * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                    Else
                        ReacCapEndStage2 = ReacCapEndStage2 * (1 + 0.5 / BMT)
                    End If
                    If BlockBearing(XCount, n) < 1 Then
                        ReacCapEndStage2 = 0.0001
                    End If
                    ' Wet-concrete interior capacity. Example at BMT 1: about 27.81, times 0.91
                    ' gives 25.31, times 1.85 at 100 mm bearing gives 46.82. Bearing is capped at
                    ' 150 mm as in the plain formula.
                    ReacCapIntStage2 = 12.225000000000001 * BMT ^ 2 * 550 * 0.6892982456140351 * 0.955 * (1 - 0.057435599999999996 / BMT) / 150
                    ' Here the interior thickness factor applies up to and including 1, whereas
                    ' the plain formula applies it only below 1. Both apply it at every listed
                    ' thickness.
                    If 1.06 - 0.15 / BMT <= 1 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (1.06 - 0.15 / BMT)
                    End If
                    If BlockBearing(XCount, n) <= 150 Then
                        If BlockBearing(XCount, n) / BMT > 60 Then
                            ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                        Else
                            ReacCapIntStage2 = ReacCapIntStage2 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                        End If
                    Else
                        If 150 / BMT > 60 Then
                            ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 1.65 / BMT)
                        Else
                            ReacCapIntStage2 = ReacCapIntStage2 * (1 + 1.05 / BMT)
                        End If
                    End If
                End If
                ' As in Stage I, an end support with no bearing ends at 0.0001 after the
                ' adjustments.
                If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                    If BlockBearing(XCount, n) < 1 Then
                        RThis = 0.001
                    Else
                        RThis = ReacCapEndStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                    End If
                Else
                    RThis = ReacCapIntStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                End If
                If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        If BlockBearing(XCount, n) < 1 Then
                            RThis = 0.001
                        Else
                            RThis = RThis + REndAcc
                        End If
                    Else
                        RThis = RThis + RIntAcc
                    End If
                End If
                If (n = 1 Or n = SpansInBlock(XCount) + 1) And BlockBearing(XCount, n) < 1 Then
                    RThis = 0.0001
                End If
            Else
                StiffBearingEnd = BlockBearing(XCount, n)
                StiffBearingInt = BlockBearing(XCount, n)
                If StiffBearingEnd > 50 Then StiffBearingEnd = 50
                ' BS bearing clamps as in Stage I: 50 mm at ends and 100 mm at interior supports.
                If StiffBearingInt > 100 Then StiffBearingInt = 100
                ' Example at BMT 1: 50 mm of end bearing gives about 23.07 kN/m, and 100 mm of
                ' interior bearing gives about 58.89 kN/m.
                ReacCapEndStage2 = 0.075 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(StiffBearingEnd / 50 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                ' At BMT 1 this gives about 38.45 kN/m, against 23.07 for any end bearing from 50
                ' to 200 mm.
                If BlockBearing(XCount, n) > 200 Then ReacCapEndStage2 = 0.075 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(4 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                ReacCapIntStage2 = 0.15 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(StiffBearingInt / 50 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                    RThis = ReacCapEndStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                Else
                    RThis = ReacCapIntStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                End If
                If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        RThis = RThis + REndAcc
                    Else
                        RThis = RThis + RIntAcc
                    End If
                End If
            End If
            ReacAllow(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            RThis = ReacAllow(n)
            If n <= SpansInBlock(XCount) Then
                If ReactionLHS2a(XCount, n) <= RThis Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If

            ElseIf n = SpansInBlock(XCount) + 1 Then
                If ReactionRHS2a(XCount, n - 1) <= RThis Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
            Else
                Printer.FontBold = True
                msg = "NOT OK"
                Printer.FontBold = False
            End If
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Moment and reaction interaction constant")
        Printer.Print()
        CheckPageNewFmwk()
        If DesignStandard = "AS" Then
            ' FactorReac is joined into the label as text, so the label reads 1.2 or 1.07 to match
            ' the sum below.
            Printer.Write("Mn*/Mncap + " & FactorReac & " R*/Rcap =")
        Else
            Printer.Write("Mn*/Mncap + R*/Rcap =")
        End If


        For n = 1 To SpansInBlock(XCount) + 1
            If n <= SpansInBlock(XCount) Then
                If DesignStandard = "AS" Then
                    ' FactorReac is 1.07 with wet concrete tests and 1.2 otherwise, and matches
                    ' the printed formula.
                    RThis = System.Math.Abs(NegMomLHS2a(XCount, n)) / NegMomAcc(n) + FactorReac * ReactionLHS2a(XCount, n) / ReacAllow(n)
                Else
                    RThis = System.Math.Abs(NegMomLHS2a(XCount, n)) / NegMomAcc(n) + ReactionLHS2a(XCount, n) / ReacAllow(n)
                End If
            Else
                If DesignStandard = "AS" Then
                    RThis = System.Math.Abs(NegMomRHS2a(XCount, n - 1)) / NegMomAcc(n) + FactorReac * ReactionRHS2a(XCount, n - 1) / ReacAllow(n)
                Else
                    RThis = System.Math.Abs(NegMomRHS2a(XCount, n - 1)) / NegMomAcc(n) + ReactionRHS2a(XCount, n - 1) / ReacAllow(n)
                End If
            End If
            MomRAllow(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Maximum interaction constant")
        For n = 1 To SpansInBlock(XCount) + 1
            ' AS limit is 1.39 with wet concrete tests, otherwise 1.2. BS limit is 1.25.
            msg = IntActStage2
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            RThis = MomRAllow(n)
            ' Example: ratios of 0.5 and 0.75 give 0.5 + 1.2 × 0.75 = 1.4 under AS without tests,
            ' which is NOT OK. Under BS they give 0.5 + 0.75 = 1.25, exactly the limit, so OK.
            If RThis <= IntActStage2 Then
                msg = "OK"
            Else
                Printer.FontBold = True
                msg = "NOT OK"
                Printer.FontBold = False
            End If
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Maximum Shear (V*) (kN/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            ' V* is chosen the same way as in Stage I, from the 2a shear arrays.
            If n = 1 Then
                RThis = ShearLHS2a(XCount, n)
            ElseIf n = SpansInBlock(XCount) + 1 Then
                RThis = ShearRHS2a(XCount, n - 1)
            Else
                RThis = ShearLHS2a(XCount, n)
                If ShearRHS2a(XCount, n - 1) > ShearLHS2a(XCount, n) Then RThis = ShearRHS2a(XCount, n - 1)
            End If
            Vallow(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Shear capacity (Vcap) (kN/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            ' Under AS the two stages share the same shear value at each listed thickness. Under
            ' BS Stage II is higher, for example 50.51 against 38.93 at BMT 0.75, unless the
            ' StackdMatPos copy has made them equal.
            RThis = ShearCapStage2 * PhiIntEndCont
            msg = Int(RThis * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            RThis = Vallow(n)
            If RThis <= ShearCapStage2 * PhiIntEndCont Then
                msg = "OK"
            Else
                Printer.FontBold = True
                msg = "NOT OK"
                Printer.FontBold = False
            End If
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Moment and shear interaction constant")
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("(Mn*/Mncap)^2 + (V*/Vcap)^2 =")
        For n = 1 To SpansInBlock(XCount) + 1
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            If n <= SpansInBlock(XCount) Then
                ' Example at BS BMT 0.9: V* of 30 against 72.73 gives 0.170, and Mn* of 3 against
                ' 5.91 gives 0.258, so the sum is 0.43.
                RThis = (NegMomLHS2a(XCount, n) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage2 * PhiIntEndCont)) ^ 2
            Else
                RThis = (NegMomRHS2a(XCount, n - 1) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage2 * PhiIntEndCont)) ^ 2
            End If
            MomVAllow(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("Maximum interaction constant")
        For n = 1 To SpansInBlock(XCount) + 1
            msg = IntActShear
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        Printer.Write("OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            RThis = MomVAllow(n)
            If RThis <= IntActShear Then
                msg = "OK"
            Else
                Printer.FontBold = True
                msg = "NOT OK"
                Printer.FontBold = False
            End If
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next n
        Printer.Print()
        Printer.Print()
        CheckPageNewFmwk()

        'END STAGE II UDL

        ' NOW PRINT STAGE II OF HEAPED AREAS
        If DesignStandard = "AS" Then
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating design report - Stage II - heaped load ...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            thisstep += 1
            MessageformForm.Refresh()
        End If
        ' The heaped-load design is printed only for AS, so the capacities below need no BS
        ' branch.
        If DesignStandard = "AS" Then
            Printer.FontBold = True
            ' The heaped section reads the 2b result arrays and uses only the Stage II capacities,
            ' exactly as the udl section does.
            msg = "Design for Stage II Loads - concrete load and live load of 3kPa over 1.6m x 1.6m area"
            Printer.Write(msg)
            Printer.Print()
            Printer.Print()
            Printer.FontBold = False
            CheckPageNewFmwk()
            Printer.Write("Max positive moment in span (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMom2b(XCount, n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Positive moment capacity (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    'If N = 1 then it is the LHS support
                    If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' The positive capacity repeats the udl row's value. Only the moments it is
                ' compared with change.
                RThis = (PosMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosMomStage2
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount)
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    'If N = 1 then it is the LHS support
                    If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = (PosMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosMomStage2

                If PosMom2b(XCount, n) <= RThis Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Maximum negative moment (Mn*) (kNm/m)")

            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then RThis = NegMomLHS2b(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then RThis = NegMomRHS2b(XCount, n - 1)
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Negative moment capacity (Mncap) (kNm/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    'If N = 1 then it is the LHS support
                    If n <= SpansInBlock(XCount) Then
                        If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                        BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                        If n >= 3 Then
                            If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                        End If
                    Else
                        XPosThis = 1
                    End If
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' This is rebuilt rather than reused. With the same inputs it gives the same
                ' numbers as the udl row, and NegMomAcc is refilled for this section's checks.
                RThis = NegMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MNegAcc
                NegMomAcc(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = NegMomAcc(n)
                If n <= SpansInBlock(XCount) Then
                    If -NegMomLHS2b(XCount, n) <= RThis Then
                        msg = "OK"
                    Else
                        Printer.FontBold = True
                        msg = "NOT OK"
                        Printer.FontBold = False
                    End If

                ElseIf n = SpansInBlock(XCount) + 1 Then
                    If NegMomRHS2b(XCount, n - 1) <= RThis Then
                        msg = "OK"
                    Else
                        Printer.FontBold = True
                        msg = "NOT OK"
                        Printer.FontBold = False
                    End If
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Maximum reaction (R*) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then RThis = ReactionLHS2b(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then RThis = ReactionRHS2b(XCount, n - 1)
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Reaction capacity (Rcap) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    'If N = 1 then it is the LHS support
                    If n <= SpansInBlock(XCount) Then
                        If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                        BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                        If n >= 3 Then
                            If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                        End If
                    Else
                        XPosThis = 1
                    End If
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' Heaped-load reactions are rebuilt from the same formulas as the udl stage,
                ' because ReacAllow was overwritten there.
                If BMT = 0.6 Then ReacCapEndStage2 = 9.152
                If BMT = 0.75 Then ReacCapEndStage2 = 11.44
                If BMT = 0.9 Then ReacCapEndStage2 = 18.47
                If BMT = 1 Then ReacCapEndStage2 = 23.17
                If BlockBearing(XCount, n) < 50 Then
                    ReacCapEndStage2 = ReacCapEndStage2 / (1 + 0.5 / BMT) * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                End If
                If BlockBearing(XCount, n) < 1 Then
                    ReacCapEndStage2 = 0.0001
                End If
                ReacCapIntStage2 = BMT ^ 2 * 550 / 228 * 0.6892982456140351 * 0.955 * (2006 - 114.87119999999999 / BMT) / 150 / 0.6
                If 1.06 - 0.15 / BMT < 1 Then
                    ReacCapIntStage2 = ReacCapIntStage2 * (1.06 - 0.15 / BMT)
                End If
                If BlockBearing(XCount, n) > 150 Then
                    If 150 / BMT > 60 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 1.65 / BMT)
                    Else
                        ReacCapIntStage2 = ReacCapIntStage2 * (1 + 1.05 / BMT)
                    End If
                Else
                    If BlockBearing(XCount, n) / BMT > 60 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                    Else
                        ReacCapIntStage2 = ReacCapIntStage2 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                    End If
                End If
                ' With tests, both values are replaced again, in the same order as in the udl row.
                If WetConcRes = 1 Then
                    ReacCapEndStage2 = 7.5 * BMT ^ 2 * 550 * 0.5339473684210527 * 0.955 * (1 - 0.0761646 / BMT) / 150
                    If 1.15 - 0.375 / BMT <= 1 Then
                        If 1.15 - 0.375 / BMT >= 0.5 Then
                            ReacCapEndStage2 = ReacCapEndStage2 * (1.15 - 0.375 / BMT)
                        Else
                            ReacCapEndStage2 = ReacCapEndStage2 * 0.5
                        End If
                    End If
                    If BlockBearing(XCount, n) <= 50 Then
                        ReacCapEndStage2 = ReacCapEndStage2 * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                    Else
                        ReacCapEndStage2 = ReacCapEndStage2 * (1 + 0.5 / BMT)
                    End If
                    If BlockBearing(XCount, n) < 1 Then
                        ReacCapEndStage2 = 0.0001
                    End If
                    ReacCapIntStage2 = 12.225000000000001 * BMT ^ 2 * 550 * 0.6892982456140351 * 0.955 * (1 - 0.057435599999999996 / BMT) / 150
                    If 1.06 - 0.15 / BMT <= 1 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (1.06 - 0.15 / BMT)
                    End If
                    If BlockBearing(XCount, n) <= 150 Then
                        If BlockBearing(XCount, n) / BMT > 60 Then
                            ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                        Else
                            ReacCapIntStage2 = ReacCapIntStage2 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                        End If
                    Else
                        If 150 / BMT > 60 Then
                            ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 1.65 / BMT)
                        Else
                            ReacCapIntStage2 = ReacCapIntStage2 * (1 + 1.05 / BMT)
                        End If
                    End If
                End If
                ' End supports take the end value here without the 0.001 branch of the udl row.
                ' The override below still ends them at 0.0001 when bearing is under 1 mm.
                If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                    RThis = ReacCapEndStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                Else
                    RThis = ReacCapIntStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                End If
                ' Here the all-spans increment is scaled by PhiIntEndCont, and the last support
                ' takes REndAcc like support 1.
                If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        RThis = RThis + REndAcc * PhiIntEndCont
                    Else
                        RThis = RThis + RIntAcc * PhiIntEndCont
                    End If
                End If
                If (n = 1 Or n = SpansInBlock(XCount) + 1) And BlockBearing(XCount, n) < 1 Then
                    RThis = 0.0001
                End If
                ReacAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = ReacAllow(n)
                If n <= SpansInBlock(XCount) Then
                    If ReactionLHS2b(XCount, n) <= RThis Then
                        msg = "OK"
                    Else
                        Printer.FontBold = True
                        msg = "NOT OK"
                        Printer.FontBold = False
                    End If

                ElseIf n = SpansInBlock(XCount) + 1 Then
                    If ReactionRHS2b(XCount, n - 1) <= RThis Then
                        msg = "OK"
                    Else
                        Printer.FontBold = True
                        msg = "NOT OK"
                        Printer.FontBold = False
                    End If
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Moment and reaction interaction constant")
            Printer.Print()
            CheckPageNewFmwk()
            ' Uses the same FactorReac as the udl stage.
            Printer.Write("Mn*/Mncap + " & FactorReac & " R*/Rcap =")

            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then

                    ' Example with tests: ratios of 0.7 and 0.6 give 0.7 + 1.07 × 0.6 = 1.342,
                    ' which is within 1.39.
                    RThis = System.Math.Abs(NegMomLHS2b(XCount, n)) / NegMomAcc(n) + FactorReac * ReactionLHS2b(XCount, n) / ReacAllow(n)

                Else
                    RThis = System.Math.Abs(NegMomRHS2b(XCount, n - 1)) / NegMomAcc(n) + FactorReac * ReactionRHS2b(XCount, n - 1) / ReacAllow(n)
                End If
                MomRAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Maximum interaction constant")
            For n = 1 To SpansInBlock(XCount) + 1
                msg = IntActStage2
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = MomRAllow(n)
                If RThis <= IntActStage2 Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Maximum Shear (V*) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If n = 1 Then
                    ' V* comes from the heaped shear arrays, taking the larger side at interior
                    ' supports.
                    RThis = ShearLHS2b(XCount, n)
                ElseIf n = SpansInBlock(XCount) + 1 Then
                    RThis = ShearRHS2b(XCount, n - 1)
                Else
                    RThis = ShearLHS2b(XCount, n)
                    If ShearRHS2b(XCount, n - 1) > ShearLHS2b(XCount, n) Then RThis = ShearRHS2b(XCount, n - 1)
                End If
                Vallow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Shear capacity (Vcap) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = ShearCapStage2 * PhiIntEndCont
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = Vallow(n)
                If RThis <= ShearCapStage2 * PhiIntEndCont Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Moment and shear interaction constant")
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("(Mn*/Mncap)^2 + (V*/Vcap)^2 =")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                If n <= SpansInBlock(XCount) Then
                    ' Example at AS BMT 1: Mn* of 5 against 7.79 and V* of 20 against 81.78 give
                    ' 0.412 + 0.060, printed as 0.47.
                    RThis = (NegMomLHS2b(XCount, n) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage2 * PhiIntEndCont)) ^ 2
                Else
                    RThis = (NegMomRHS2b(XCount, n - 1) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage2 * PhiIntEndCont)) ^ 2
                End If
                MomVAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("Maximum interaction constant")
            For n = 1 To SpansInBlock(XCount) + 1
                msg = IntActShear
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            CheckPageNewFmwk()
            Printer.Write("OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = MomVAllow(n)
                If RThis <= IntActShear Then
                    msg = "OK"
                Else
                    Printer.FontBold = True
                    msg = "NOT OK"
                    Printer.FontBold = False
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next n
            Printer.Print()
            Printer.Print()
            CheckPageNewFmwk()
        End If

        ' FINISH PRINT HEAPED LOADS
        Printer.Print()
        CheckPageNewFmwk()
        Printer.FontBold = True
        ' The closing line is 60 asterisks, the end message (with the block number when there are
        ' several blocks), then 60 more.
        For n = 1 To 60
            Printer.Write("*")
        Next n
        ' The text ends in a space either way, which separates it from the closing asterisks.
        ' Block 2, for example, gives "- BLOCK 2  ".
        msg = "  END OF FORMWORK MODE AUDIT TRAIL "
        If NoofBlocks > 1 Then
            msg = msg & "- BLOCK " & XCount & "  "
        Else
            msg = msg & " "
        End If
        Printer.Write(msg)
        For n = 1 To 60
            Printer.Write("*")
        Next n
        Printer.Print()
        CheckPageNewFmwk()
        ' The footer and page eject end the block, so the next block's trail starts on a new page.
        PrintingFooterPageNo()
        Printer.NewPage()
        ' Only this path resets and closes the progress window. A cancel exit or the error handler
        ' returns with the window still open.
        MessageformForm.Cursor = Cursors.Arrow
        MessageformForm.lblSubMessage.Visible = False
        MessageformForm.lblSubMessage2.Visible = False
        MessageformForm.BtnCancel.Visible = False
        MessageformForm.Close()
        Exit Sub
ErrorHandler:
        ' A cancel raised while printing is recognised by its message text and ends quietly. Any
        ' other error is shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            ' SaveProject runs after both message boxes are dismissed. The sub then returns
            ' without printing the rest of the block.
            SaveProject()
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Page-by-page (PrintPage) form of PrintingFmwkAuditForms for block XCount, called once a page by
    ''' ChoosingFmwkAuditFormsFile. PrintLineFile 2100 starts the document (message form and header
    ''' here), 2000 a later block, 2200 the block's own rows (resumed at AuditFileResume),
    ''' 4100-4690 FmwkAnalysisResultsFile, 4800-5250 PrintFmwkDesActionsFile and 5300 the design rows.
    ''' Leaves with ThisNewPage when the page is full, else with the block done and PrintLineFile 2000.
    ''' The closing banner and footer are the caller's.
    ''' </summary>
    Public Sub PrintingFmwkAuditFormsFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' These are the same locals as in PrintingFmwkAuditForms. This sub is entered again for
        ' every page, so all of them, XPos and the per-support arrays included, are rebuilt on
        ' each call. Only module fields such as PrintLineFile, AuditFileResume and thisstep carry
        ' state from one page to the next.
        Dim PosMomCapStage1, NegMomCapStage1, ShearCapStage1, ReacCapEndStage1, ReacCapIntStage1, IntActStage1 As Single
        Dim PosMomCapStage2, NegMomCapStage2, ShearCapStage2, ReacCapEndStage2, ReacCapIntStage2 As Single
        Dim RThis, LiveLoad As Single
        Dim XPos(10) As Short
        Dim RHSIst1 As String = ""
        Dim RHSst1 As String = ""
        Dim RHSst2 As String = ""
        Dim RHSst3 As String = ""
        Dim RHSst4 As String = ""
        Dim RHSbbb As String = ""
        Dim RHSbbbb As String = ""
        Dim RHSc As String = ""
        Dim RHScc As String = ""
        Dim RHSst5 As String = ""
        Dim TRaMso As Single
        Dim XPosIncr, XPosThis As Short
        Dim PhiPosMomStage2, IntActStage2, IntActShear As Single
        Dim NegMomAcc(11), ReacAllow(11), MomRAllow(11), Vallow(11), MomVAllow(11) As Single
        ' This is read before PrintLineFile is moved to 2200 further down. After that move the
        ' first-page case could no longer be told apart, so this line must stay ahead of any
        ' change to PrintLineFile.
        Dim AuditFileHeader As Boolean = (PrintLineFile = 2100)

        ' An error on any page goes to the handler at the end, which returns from this page call.
        ' The handler does not change PrintLineFile.
        On Error GoTo ErrorHandler
        ' The capacity tables below repeat those in PrintingFmwkAuditForms and run on every page
        ' call. A change to one table has to be made in both subs, or the two forms of the trail
        ' will print different capacities.
        If DesignStandard = "AS" Then

            If BMT = 0.6 Then
                PosMomCapStage1 = 2.2804878
                NegMomCapStage1 = 3.293
                ShearCapStage1 = 31.144
                ReacCapEndStage1 = 14
                ReacCapIntStage1 = 28
                IntActStage1 = 1.2
                PosMomCapStage2 = 2.2804878
                NegMomCapStage2 = 3.293
                ShearCapStage2 = 38.93
                ShearCapStage2 = 31.144
                ReacCapEndStage2 = 0.14
                ReacCapIntStage2 = 28
                If StackdMatPos = 0 Or StackdMatPos = 1 Then
                    PosMomCapStage1 = PosMomCapStage2
                    NegMomCapStage1 = NegMomCapStage2
                    ShearCapStage1 = ShearCapStage2
                    ReacCapEndStage1 = ReacCapEndStage2
                    ReacCapIntStage1 = ReacCapIntStage2
                End If
                If WetConcRes = 1 Then
                    ' With tests at BMT 0.6, the Stage II positive capacity becomes 2.496 instead
                    ' of 2.2804878.
                    PosMomCapStage2 = 2.496
                    NegMomCapStage2 = -83.8969 * BMT ^ 2 + 165.781 * BMT - 74.0942
                End If

            ElseIf BMT = 0.75 Then
                PosMomCapStage1 = 2.85
                NegMomCapStage1 = 3
                ShearCapStage1 = 38.93
                ReacCapEndStage1 = 17.5
                ReacCapIntStage1 = 35
                IntActStage1 = 1.2
                PosMomCapStage2 = 3.96
                NegMomCapStage2 = 5.75
                ShearCapStage2 = 38.93
                ReacCapEndStage2 = 17.5
                ReacCapIntStage2 = 35
                If StackdMatPos = 0 Or StackdMatPos = 1 Then
                    PosMomCapStage1 = PosMomCapStage2
                    NegMomCapStage1 = NegMomCapStage2
                    ShearCapStage1 = ShearCapStage2
                    ReacCapEndStage1 = ReacCapEndStage2
                    ReacCapIntStage1 = ReacCapIntStage2
                End If
                If WetConcRes = 1 Then
                    PosMomCapStage2 = 3.9
                    NegMomCapStage2 = -83.8969 * BMT ^ 2 + 165.781 * BMT - 74.0942
                End If
            ElseIf BMT = 0.9 Then
                PosMomCapStage1 = 4.11
                NegMomCapStage1 = 4.25
                ShearCapStage1 = 65.98
                ReacCapEndStage1 = 23.3
                ReacCapIntStage1 = 46.6
                IntActStage1 = 1.2
                PosMomCapStage2 = 5.71
                NegMomCapStage2 = 7.08
                ShearCapStage2 = 65.98
                ReacCapEndStage2 = 23.3
                ReacCapIntStage2 = 46.6
                If StackdMatPos = 0 Or StackdMatPos = 1 Then
                    PosMomCapStage1 = PosMomCapStage2
                    NegMomCapStage1 = NegMomCapStage2
                    ShearCapStage1 = ShearCapStage2
                    ReacCapEndStage1 = ReacCapEndStage2
                    ReacCapIntStage1 = ReacCapIntStage2
                End If
                If WetConcRes = 1 Then
                    PosMomCapStage2 = 5.17
                    NegMomCapStage2 = -83.8969 * BMT ^ 2 + 165.781 * BMT - 74.0942
                End If

            ElseIf BMT = 1 Then
                PosMomCapStage1 = 5.2
                NegMomCapStage1 = 5.75
                ShearCapStage1 = 81.78
                ReacCapEndStage1 = 28.085
                ReacCapIntStage1 = 56.17
                IntActStage1 = 1.2
                PosMomCapStage2 = 6.72
                NegMomCapStage2 = 7.98
                ShearCapStage2 = 81.78
                ReacCapEndStage2 = 28.085
                ReacCapIntStage2 = 56.17
                If StackdMatPos = 0 Or StackdMatPos = 1 Then
                    PosMomCapStage1 = PosMomCapStage2
                    NegMomCapStage1 = NegMomCapStage2
                    ShearCapStage1 = ShearCapStage2
                    ReacCapEndStage1 = ReacCapEndStage2
                    ReacCapIntStage1 = ReacCapIntStage2
                End If
                If WetConcRes = 1 Then
                    PosMomCapStage2 = 6.3
                    NegMomCapStage2 = -83.8969 * BMT ^ 2 + 165.781 * BMT - 74.0942
                End If
            End If

            If RibAttach = 1 And HPPlusEnds = 0 Or RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1 Then
                PosMomCapStage1 = PosMomCapStage1 + MPosAcc
                NegMomCapStage1 = NegMomCapStage1 + MNegAcc
                ShearCapStage1 = ShearCapStage1
                ReacCapEndStage1 = ReacCapEndStage1 + REndAcc
                ReacCapIntStage1 = ReacCapIntStage1 + RIntAcc

                PosMomCapStage2 = PosMomCapStage2 + MPosAcc
                NegMomCapStage2 = NegMomCapStage2 + MNegAcc
                ShearCapStage2 = ShearCapStage2
                ReacCapEndStage2 = ReacCapEndStage2 + REndAcc
                ReacCapIntStage2 = ReacCapIntStage2 + RIntAcc
            End If

            If WetConcRes = 1 Then
                PhiPosMomStage2 = 1
            Else
                PhiPosMomStage2 = 0.82
            End If
            PhiPosCapStackdMat = 0.82
            If WetConcRes = 1 Then
                IntActStage2 = 1.39
                FactorReac = 1.07
            Else
                IntActStage2 = 1.2
                FactorReac = 1.2
            End If
            IntActShear = 1
        Else

            ' These are the same BS tables as in PrintingFmwkAuditForms. Standard and BMT together
            ' pick the Stage II values.
            If BMT = 0.75 Then
                If Standard = "Other" Then
                    PosMomCapStage2 = 4.83
                    NegMomCapStage2 = 4.99
                    ShearCapStage2 = 50.51
                    ReacCapEndStage2 = 25.56
                    ReacCapIntStage2 = 51.12
                ElseIf Standard = "Beams" Then
                    PosMomCapStage2 = 3.84
                    NegMomCapStage2 = 3.28
                    ShearCapStage2 = 50.51
                    ReacCapEndStage2 = 25.56
                    ReacCapIntStage2 = 51.12
                End If
                PosMomCapStage1 = 2.85
                NegMomCapStage1 = 3
                ShearCapStage1 = 38.93
                ReacCapEndStage1 = 17.5
                ReacCapIntStage1 = 35
                IntActStage1 = 1.2
            ElseIf BMT = 0.9 Then
                If Standard = "Other" Then
                    PosMomCapStage2 = 6.17
                    NegMomCapStage2 = 5.91
                    ShearCapStage2 = 72.73
                    ReacCapEndStage2 = 36.805
                    ReacCapIntStage2 = 73.61
                ElseIf Standard = "Beams" Then
                    PosMomCapStage2 = 5.23
                    NegMomCapStage2 = 6.32
                    ShearCapStage2 = 72.73
                    ReacCapEndStage2 = 36.805
                    ReacCapIntStage2 = 73.61
                End If
                PosMomCapStage1 = 4.11
                NegMomCapStage1 = 4.25
                ShearCapStage1 = 65.98
                ReacCapEndStage1 = 23.3
                ReacCapIntStage1 = 46.6
                IntActStage1 = 1.2
            End If
            If BMT = 1 Then
                If Standard = "Other" Then
                    PosMomCapStage2 = 6.97
                    NegMomCapStage2 = 6.52
                    ShearCapStage2 = 89.79
                    ReacCapEndStage2 = 45.44
                    ReacCapIntStage2 = 90.88
                ElseIf Standard = "Beams" Then
                    PosMomCapStage2 = 7.26
                    NegMomCapStage2 = 8.78
                    ShearCapStage2 = 89.79
                    ReacCapEndStage2 = 45.44
                    ReacCapIntStage2 = 90.88
                End If
                PosMomCapStage1 = 5.2
                NegMomCapStage1 = 5.75
                ShearCapStage1 = 81.78
                ReacCapEndStage1 = 28.085
                ReacCapIntStage1 = 56.17
                IntActStage1 = 1.2
            End If
            PhiPosMomStage2 = 1
            IntActStage2 = 1.25
            IntActShear = 1

            ' As in PrintingFmwkAuditForms, this copy runs at every BS thickness and also sets
            ' IntActStage1.
            If StackdMatPos = 0 Or StackdMatPos = 1 Then
                PosMomCapStage1 = PosMomCapStage2
                NegMomCapStage1 = NegMomCapStage2
                ShearCapStage1 = ShearCapStage2
                ReacCapEndStage1 = ReacCapEndStage2
                ReacCapIntStage1 = ReacCapIntStage2
                IntActStage1 = IntActStage2
            End If

            If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                PosMomCapStage1 = PosMomCapStage1 + MPosAcc
                NegMomCapStage1 = NegMomCapStage1 + MNegAcc
                ShearCapStage1 = ShearCapStage1
                ReacCapEndStage1 = ReacCapEndStage1 + REndAcc
                ReacCapIntStage1 = ReacCapIntStage1 + RIntAcc
                PosMomCapStage2 = PosMomCapStage2 + MPosAcc
                NegMomCapStage2 = NegMomCapStage2 + MNegAcc
                ShearCapStage2 = ShearCapStage2
                ReacCapEndStage2 = ReacCapEndStage2 + REndAcc
                ReacCapIntStage2 = ReacCapIntStage2 + RIntAcc
            End If
        End If
        ' Only a call that started at 2100 builds and shows the progress window. Later page calls
        ' write to the MessageformForm left by that call.
        If AuditFileHeader Then
            InitializeMessageForm = False
            If Not MessageformForm Is Nothing Then
                MessageformForm = Nothing
            End If
            MessageformForm = New MessageForm()
            MessageformForm.Height = MessageformForm.Panel1.Height
            MessageformForm.lblSubMessage2.Visible = True
            MessageformForm.BtnCancel.Visible = True
            MessageformForm.Width = MessageformForm.Panel1.Width
            Dim forminqusetion As New Object
            If CompDesignForm Is Nothing = False Then
                If CompDesignForm.Visible = True Then
                    forminqusetion = CompDesignForm
                End If
            End If
            If FormworkAnalOutputForm Is Nothing = False Then
                If FormworkAnalOutputForm.Visible = True Then
                    forminqusetion = FormworkAnalOutputForm
                End If
                FormworkAnalOutputForm.Cursor = Cursors.WaitCursor
                MessageformForm.Cursor = Cursors.WaitCursor

            End If
            If FormworkDesignForm Is Nothing = False Then
                If FormworkDesignForm.Visible = True Then
                    forminqusetion = FormworkDesignForm
                End If
            End If

            ' The window is centred on the chosen form. Example: a form at Y 50 with height 600
            ' and a window height of 200 gives Y = 50 + 300 - 100 = 250.
            MessageformForm.Location = New System.Drawing.Point((forminqusetion.Location.X + (forminqusetion.Width / 2)) - (MessageformForm.Width / 2), (forminqusetion.Location.Y + (forminqusetion.Height / 2)) - (MessageformForm.Height / 2))
            MessageformForm.lblMessage.Text = "Please wait while audit report is prepared ...."
            MessageformForm.Show()
            MessageformForm.Cursor = Cursors.WaitCursor
            MessageformForm.Refresh()
            MessageformForm.lblMessage.Visible = True
        End If
        ' A call that starts at 2000 or 2100 begins the block from its first row: PrintLineFile
        ' moves to 2200 and AuditFileResume to 0. Later page calls arrive with PrintLineFile
        ' already at 2200 or at a section code, and AuditFileResume is not touched here.
        If PrintLineFile = 2000 Or PrintLineFile = 2100 Then
            PrintLineFile = 2200
            AuditFileResume = 0
        End If
        ' AuditFileStart runs on every page call, once the resume state is settled.
        AuditFileStart()

        MsgStatus = "FORMWORK ANALYSIS AND DESIGN RESULTS (CONTINUED)"
        If NoofBlocks > 1 Then MsgStatus = "FORMWORK ANALYSIS AND DESIGN RESULTS - Block " & XCount & " of " & NoofBlocks & " (CONTINUED)"
        ' MsgStatus is set on every call, but PrintingHeaderwithSupportsFile is drawn only when
        ' the call started at 2100.
        If AuditFileHeader Then PrintingHeaderwithSupportsFile(sender, e)

        AuditFilePrint(e)

        ' Each page-full test sits between rows. When the page fills, the sub leaves at a row
        ' boundary and the rows after it are left for a later call.
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFilePrint(e)
        AuditFileBold = True
        AuditFileSize = 12
        AuditFileX = 7.5
        Dim BlockHeading As String = "FORMWORK ANALYSIS AND DESIGN RESULTS"
        If NoofBlocks > 1 Then BlockHeading = "FORMWORK ANALYSIS AND DESIGN RESULTS - Block " & XCount & " of " & NoofBlocks
        AuditFileWrite(e, BlockHeading)
        AuditFilePrint(e)
        AuditFileBold = False
        AuditFilePrint(e)
        AuditFileX = 7.5
        AuditFileSize = 10
        AuditFileWrite(e, "Design per metre width of decking unless stated otherwise")
        AuditFilePrint(e)
        AuditFileX = 7.5
        If DesignStandard = "AS" Then
            msg = "Design according to Australian Standards"
        End If
        If DesignStandard = "BS" Then
            msg = "Design according to British Standards"
        End If
        AuditFileWrite(e, msg)
        AuditFilePrint(e)
        AuditFileX = 7.5
        If FrameType = "Steel" Then
            msg = "Steel framed construction"
        End If
        If FrameType = "Concrete" Then
            msg = "Concrete framed construction"
        End If
        If FrameType = "Other" Then
            msg = "Framing material - other"
        End If
        AuditFileWrite(e, msg)
        AuditFilePrint(e)
        If FrameType = "Steel" And WetConcRes = 1 Then
            AuditFileX = 7.5
            msg = "Design capacities based on results of wet concrete tests"
            AuditFileWrite(e, msg)
            AuditFilePrint(e)
        End If

        AuditFileX = 7.5
        AuditFileWrite(e, "Total number of formwork blocks (end to end of decking) analysed = " & NoofBlocks)
        AuditFilePrint(e)
        AuditFilePrint(e)

        AuditFileX = 7.5
        AuditFileBold = True
        AuditFileWrite(e, "Formwork Analysis and Design Results for Block Number " & XCount)
        AuditFilePrint(e)
        AuditFileX = 7.5
        If NoofBlocks > 1 Then
            ' On page calls after the first, these labels are written to the window built on the
            ' 2100 call.
            MessageformForm.lblMessage.Text = "Generating report for block of spans " & XCount
        End If
        MessageformForm.lblSubMessage.Visible = True
        MessageformForm.lblSubMessage.Text = "Generating span information...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        ' thisstep moves only when AuditFileLine has reached AuditFileResume. A page call that
        ' re-walks rows before its resume point therefore does not count the step again.
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        MessageformForm.Refresh()

        AuditFilePrint(e)

        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = False
        AuditFileWrite(e, "Number of spans in block = " & SpansInBlock(XCount))
        AuditFilePrint(e)
        AuditFilePrint(e)
        AuditFileX = 7.5
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "Original span number")

        ' Grouping works as in PrintingFmwkAuditForms, but moves AuditFileX instead of
        ' Printer.CurrentX. Example: OriginalSpanNo 1,2,2,2 prints "1" at 42.5 and "2" at 52.5,
        ' the middle of spans 2 to 4.
        For n = 1 To SpansInBlock(XCount)
            msg = OriginalSpanNo(XCount, n)
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            For Num = n + 1 To SpansInBlock(XCount)
                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                    AuditFileX = AuditFileX + 2.5
                    If Num = SpansInBlock(XCount) Then n = SpansInBlock(XCount)
                Else
                    ' Setting n to Num - 1 lets the For step land on Num, the first span of the
                    ' next group.
                    n = Num - 1
                    Exit For
                End If
            Next Num
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)

        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "Original span length (mm)")

        For n = 1 To SpansInBlock(XCount)
            msg = SpanLength(OriginalSpanNo(XCount, n))
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            For Num = n + 1 To SpansInBlock(XCount)
                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                    AuditFileX = AuditFileX + 2.5
                    If Num = SpansInBlock(XCount) Then n = SpansInBlock(XCount)
                Else
                    n = Num - 1
                    Exit For
                End If
            Next Num
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)

        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "Original slab depth (mm)")

        For n = 1 To SpansInBlock(XCount)
            msg = SlabDepth(OriginalSpanNo(XCount, n))
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            For Num = n + 1 To SpansInBlock(XCount)
                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                    AuditFileX = AuditFileX + 2.5
                    If Num = SpansInBlock(XCount) Then n = SpansInBlock(XCount)
                Else
                    n = Num - 1
                    Exit For
                End If
            Next Num
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True

        AuditFileWrite(e, "Obsatra JalroLia® Deck Thickness (mm)")

        For n = 1 To SpansInBlock(XCount)
            msg = BMT
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            For Num = n + 1 To SpansInBlock(XCount)
                If OriginalSpanNo(XCount, Num) = OriginalSpanNo(XCount, n) Then
                    AuditFileX = AuditFileX + 2.5
                    If Num = SpansInBlock(XCount) Then n = SpansInBlock(XCount)
                Else
                    n = Num - 1
                    Exit For
                End If
            Next Num
            AuditFileWrite(e, msg)
        Next n
        AuditFileBold = True

        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Support number")
        ' There are at most eleven support columns, matching the size of the per-support arrays.
        For n = 1 To SpansInBlock(XCount) + 1
            msg = n
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n

        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Span number")
        For n = 1 To SpansInBlock(XCount)
            msg = n
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)

        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Effective span length (mm)")

        ' Example: 2750.126 prints as 2750.13.
        For n = 1 To SpansInBlock(XCount)
            msg = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFileBold = False
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Includes Obsatra JalroLia Plus™ in span?")

        XPosIncr = 2

        ' XPos is local, so the span codes are worked out again on every page call before the
        ' I-value and self-weight rows read them.
        For n = 1 To SpansInBlock(XCount)

            If RibAttach = 0 Then
                XPos(n) = 0
            Else
                If HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1 Or IAdd(XCount, n) = "123" Then
                    XPos(n) = 123
                Else
                    If n = 1 Or n = SpansInBlock(XCount) Or IAdd(XCount, n) = "123" Then
                        XPos(n) = 123
                    Else
                        If n = 2 Or n = SpansInBlock(XCount) - 1 Then
                            ' Example with four spans and nonzero widths: span 2 checks supports 1
                            ' and 4 and becomes 1, and span 3 checks supports 2 and 5 and becomes
                            ' 3, so XPosIncr is 4.
                            If BlockSupportWidth(XCount, n - 1) = 0 Or BlockSupportWidth(XCount, n + 2) = 0 Or IAdd(XCount, n) = "123" Then
                                XPos(n) = 123
                            ElseIf n = 2 And n = SpansInBlock(XCount) - 1 Or IAdd(XCount, n) = "13" Then
                                XPos(n) = 13
                                XPosIncr = 6
                            ElseIf n = 2 Or IAdd(XCount, n) = "1" Then
                                XPos(n) = 1
                                If XPosIncr = 2 Then
                                    XPosIncr = 4
                                End If
                            ElseIf n = SpansInBlock(XCount) - 1 Or IAdd(XCount, n) = "3" Then
                                XPos(n) = 3
                                If XPosIncr = 2 Then
                                    XPosIncr = 4
                                End If
                            End If
                        Else
                            ' Example in a seven-span block: span 4 checks supports 2 and 7. Zero
                            ' width at both gives 13 and sets XPosIncr to 6.
                            If BlockSupportWidth(XCount, n - 2) = 0 And BlockSupportWidth(XCount, n + 3) = 0 Or IAdd(XCount, n) = "13" Then
                                XPos(n) = 13
                                XPosIncr = 6
                            ElseIf BlockSupportWidth(XCount, n - 2) = 0 Or IAdd(XCount, n) = "1" Then
                                XPos(n) = 1
                                If XPosIncr = 2 Then
                                    XPosIncr = 4
                                End If
                            ElseIf BlockSupportWidth(XCount, n + 3) = 0 Or IAdd(XCount, n) = "3" Then
                                XPos(n) = 3
                                If XPosIncr = 2 Then
                                    XPosIncr = 4
                                End If
                            Else : XPos(n) = 0
                            End If

                        End If
                    End If
                End If
            End If
        Next n

        For n = 1 To SpansInBlock(XCount)

            If XPos(n) = 0 Then
                msg = "No"
            Else
                If XPos(n) = 123 Then
                    msg = "Yes"
                ElseIf XPos(n) = 1 Or XPos(n) = 3 Or XPos(n) = 13 Then
                    msg = "Part"
                End If
            End If
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        ' The semi-continuity row is printed under the same three conditions as in
        ' PrintingFmwkAuditForms.
        If FrameType = "Steel" And HPPlusExtra = 1 And IntEndContinuity = 1 Then
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Semi-continuity using Obsatra JalroLia Plus™?")
            For n = 1 To SpansInBlock(XCount) + 1
                msg = "-"
                If BlockSupIntEndCont(XCount, n) = 1 Then msg = "Yes"
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
        End If

        ' Example: IBS a,b,a,b,a on one span gives 2 + 4 × 2 = 10, the full ten rows.
        If DesignStandard = "BS" Then

            XPosIncr = 2
            For n = 1 To SpansInBlock(XCount)
                Num = 2
                If IBS(n, 2) <> IBS(n, 1) Then
                    Num = Num + 2
                End If
                If IBS(n, 3) <> IBS(n, 2) Then
                    Num = Num + 2
                End If
                If IBS(n, 4) <> IBS(n, 3) Then
                    Num = Num + 2
                End If
                If IBS(n, 5) <> IBS(n, 4) Then
                    Num = Num + 2
                End If
                If XPosIncr < Num Then XPosIncr = Num
            Next n
        End If
        AuditFileBold = False
        AuditFilePrint(e)

        If AuditFilePageFull(sender, e) Then Exit Sub

        ' TRaMso takes PrinterCurrentY, the line the AuditFile helpers write on. Setting
        ' PrinterCurrentY back to it below sends each span column to the first I-value line.
        TRaMso = PrinterCurrentY
        ' FindIValues runs on every page call that reaches this point.
        FindIValues()
        AuditFileWrite(e, "I value (x 10^6 mm4)")
        AuditFilePrint(e)
        AuditFileX = 7.5
        AuditFileWrite(e, "Dist from LHS support at I change (mm)")
        If XPosIncr >= 4 Then
            AuditFilePrint(e)
            AuditFileX = 7.5
            AuditFileWrite(e, "I value (x 10^6 mm4)")
            AuditFilePrint(e)
            AuditFileX = 7.5
            AuditFileWrite(e, "Dist from LHS support at I change (mm)")
        End If
        If XPosIncr >= 6 Then
            AuditFilePrint(e)
            AuditFileX = 7.5
            AuditFileWrite(e, "I value (x 10^6 mm4)")
            AuditFilePrint(e)
            AuditFileX = 7.5
            AuditFileWrite(e, "Dist from LHS support at I change (mm)")
        End If
        If XPosIncr >= 8 Then
            AuditFilePrint(e)
            AuditFileX = 7.5
            AuditFileWrite(e, "I value (x 10^6 mm4)")
            AuditFilePrint(e)
            AuditFileX = 7.5
            AuditFileWrite(e, "Dist from LHS support at I change (mm)")
        End If
        If XPosIncr = 10 Then
            AuditFilePrint(e)
            AuditFileX = 7.5
            AuditFileWrite(e, "I value (x 10^6 mm4)")
            AuditFilePrint(e)
            AuditFileX = 7.5
            AuditFileWrite(e, "Dist from LHS support at I change (mm)")
        End If

        PrinterCurrentY = TRaMso
        For n = 1 To SpansInBlock(XCount)
            PrinterCurrentY = TRaMso
            AuditFileX = 7.5

            If DesignStandard = "AS" Then
                If XPos(n) = 0 Then
                    If SpansInBlock(XCount) = 1 Then
                        ' Example: IdeckDef of 2345678 prints 2.346.
                        RHSIst1 = Int(IdeckDef(XCount, n) / 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSIst1 = Int(IdeckDef(XCount, n) / 1000000 * 1000 + 0.5) / 1000
                    End If

                    RHSst1 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                    RHSst2 = ""
                    RHSst3 = ""
                    RHSst4 = ""
                    RHSbbb = ""
                    RHSbbbb = ""
                    RHSc = ""
                    RHScc = ""
                    RHSst5 = ""
                ElseIf XPos(n) = 123 Then 'All fully continuous
                    If SpansInBlock(XCount) = 1 Then
                        ' Example: I1C of 0.0000009876 prints 0.988.
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If

                    RHSst1 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                    RHSst2 = ""
                    RHSst3 = ""
                    RHSst4 = ""
                    RHSbbb = ""
                    RHSbbbb = ""
                    RHSc = ""
                    RHScc = ""
                    RHSst5 = ""
                ElseIf XPos(n) = 1 Or XPos(n) = 13 Then 'JalroLia Plus at LHS
                    If SpansInBlock(XCount) = 1 Then
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If
                    RHSst1 = Int(BlockSpan(XCount, n) / 10 * 100 + 0.5) / 100 'have to divide by 10 because JalroLia Plus not continous at LHS
                    ' Example: span 2800 gives 280, which is raised to 300; span 3500 gives 350.
                    If BlockSpan(XCount, n) / 10 < 300 Then
                        RHSst1 = 300
                    End If
                    If SpansInBlock(XCount) = 1 Then
                        RHSst2 = Int(I2C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSst2 = Int(I2C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If
                    If XPos(n) = 1 Then
                        RHSst3 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                        RHSst4 = ""
                        RHSbbb = ""
                        RHSbbbb = ""
                        RHSc = ""
                        RHScc = ""
                        RHSst5 = ""
                    End If
                    If XPos(n) = 13 Then
                        ' Example: span 2800 with a first change at 300 gives a second change at
                        ' 2500.
                        RHSst3 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100 - RHSst1
                        If SpansInBlock(XCount) = 1 Then
                            RHSst4 = Int(I3C(n) * 1000000 * 1000 + 0.5) / 1000
                        Else
                            RHSst4 = Int(I3C(n) * 1000000 * 1000 + 0.5) / 1000
                        End If
                        RHSbbb = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                        RHSbbbb = ""
                        RHSc = ""
                        RHScc = ""
                        RHSst5 = ""
                    End If
                ElseIf XPos(n) = 3 Then 'JalroLia Plus at RHS
                    If SpansInBlock(XCount) = 1 Then
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSIst1 = Int(I1C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If
                    ' Example: span 3600 gives 3600 - 360 = 3240 as the point where I3C starts.
                    RHSst1 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100 - Int(BlockSpan(XCount, n) / 10 * 100 + 0.5) / 100
                    If BlockSpan(XCount, n) / 10 < 300 Then
                        RHSst1 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100 - 300
                    End If
                    If SpansInBlock(XCount) = 1 Then
                        RHSst2 = Int(I3C(n) * 1000000 * 1000 + 0.5) / 1000
                    Else
                        RHSst2 = Int(I3C(n) * 1000000 * 1000 + 0.5) / 1000
                    End If

                    RHSst3 = Int(BlockSpan(XCount, n) * 100 + 0.5) / 100
                    RHSst4 = ""
                    RHSbbb = ""
                    RHSbbbb = ""
                    RHSc = ""
                    RHScc = ""
                    RHSst5 = ""
                End If

            Else
                ' Example: IBS a,b,b,b,b with xBS 0.6, 1.2, 1.8, 2.4, 3.0 and span 3000 prints a
                ' up to 600, then b up to 3000.
                RHSIst1 = Int(IBS(n, 1) * 1000000 * 1000 + 0.5) / 1000
                RHSst1 = Int(xBS(n, 1) * 1000 + 0.5)
                If IBS(n, 2) = IBS(n, 1) Then
                    RHSst1 = Int(xBS(n, 2) * 1000 + 0.5)
                    If IBS(n, 3) = IBS(n, 2) Then
                        RHSst1 = Int(xBS(n, 3) * 1000 + 0.5)
                        If IBS(n, 4) = IBS(n, 3) Then
                            RHSst1 = Int(xBS(n, 4) * 1000 + 0.5)
                            If IBS(n, 5) = IBS(n, 4) Then
                                RHSst1 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                RHSst2 = ""
                                RHSst3 = ""
                                RHSst4 = ""
                                RHSbbb = ""
                                RHSbbbb = ""
                                RHSc = ""
                                RHScc = ""
                                RHSst5 = ""
                            Else
                                If IBS(n, 5) <> IBS(n, 4) Then
                                    RHSst2 = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                    RHSst3 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                    RHSst4 = ""
                                    RHSbbb = ""
                                    RHSbbbb = ""
                                    RHSc = ""
                                    RHScc = ""
                                    RHSst5 = ""
                                End If
                            End If
                        Else
                            If IBS(n, 4) <> IBS(n, 3) Then
                                RHSst2 = Int(IBS(n, 4) * 1000000 * 1000 + 0.5) / 1000
                                RHSst3 = Int(xBS(n, 4) * 1000 + 0.5)
                                If IBS(n, 5) = IBS(n, 4) Then
                                    RHSst3 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                    RHSst4 = ""
                                    RHSbbb = ""
                                    RHSbbbb = ""
                                    RHSc = ""
                                    RHScc = ""
                                    RHSst5 = ""
                                Else
                                    If IBS(n, 5) <> IBS(n, 4) Then
                                        RHSst4 = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If IBS(n, 3) <> IBS(n, 2) Then
                            RHSst2 = Int(IBS(n, 3) * 1000000 * 1000 + 0.5) / 1000
                            RHSst3 = Int(xBS(n, 3) * 1000 + 0.5)
                            If IBS(n, 4) = IBS(n, 3) Then
                                RHSst3 = Int(xBS(n, 4) * 1000 + 0.5)
                                If IBS(n, 5) = IBS(n, 4) Then
                                    RHSst3 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                    RHSst4 = ""
                                    RHSbbb = ""
                                    RHSbbbb = ""
                                    RHSc = ""
                                    RHScc = ""
                                    RHSst5 = ""
                                Else
                                    If IBS(n, 5) <> IBS(n, 4) Then
                                        RHSst4 = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    End If
                                End If
                            Else
                                If IBS(n, 4) <> IBS(n, 3) Then
                                    RHSst4 = Int(IBS(n, 4) * 1000000 * 1000 + 0.5) / 1000
                                    RHSbbb = Int(xBS(n, 4) * 1000 + 0.5)
                                    If IBS(n, 5) = IBS(n, 4) Then
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    Else
                                        If IBS(n, 5) <> IBS(n, 4) Then
                                            RHSbbbb = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                            RHSc = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            RHScc = ""
                                            RHSst5 = ""
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    If IBS(n, 2) <> IBS(n, 1) Then
                        RHSst2 = Int(IBS(n, 2) * 1000000 * 1000 + 0.5) / 1000
                        RHSst3 = Int(xBS(n, 2) * 1000 + 0.5)
                        If IBS(n, 3) = IBS(n, 2) Then
                            RHSst3 = Int(xBS(n, 3) * 1000 + 0.5)
                            If IBS(n, 4) = IBS(n, 3) Then
                                RHSst3 = Int(xBS(n, 4) * 1000 + 0.5)
                                If IBS(n, 5) = IBS(n, 4) Then
                                    RHSst3 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                    RHSst4 = ""
                                    RHSbbb = ""
                                    RHSbbbb = ""
                                    RHSc = ""
                                    RHScc = ""
                                    RHSst5 = ""
                                Else
                                    If IBS(n, 5) <> IBS(n, 4) Then
                                        RHSst4 = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    End If
                                End If
                            Else
                                If IBS(n, 4) <> IBS(n, 3) Then
                                    RHSst4 = Int(IBS(n, 4) * 1000000 * 1000 + 0.5) / 1000
                                    RHSbbb = Int(xBS(n, 4) * 1000 + 0.5)
                                    If IBS(n, 5) = IBS(n, 4) Then
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    Else
                                        If IBS(n, 5) <> IBS(n, 4) Then
                                            RHSbbbb = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                            RHSc = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            RHScc = ""
                                            RHSst5 = ""
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            If IBS(n, 3) <> IBS(n, 2) Then
                                RHSst4 = Int(IBS(n, 3) * 1000000 * 1000 + 0.5) / 1000
                                RHSbbb = Int(xBS(n, 3) * 1000 + 0.5)
                                If IBS(n, 4) = IBS(n, 3) Then
                                    RHSbbb = Int(xBS(n, 4) * 1000 + 0.5)
                                    If IBS(n, 5) = IBS(n, 4) Then
                                        RHSbbb = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                        RHSbbbb = ""
                                        RHSc = ""
                                        RHScc = ""
                                        RHSst5 = ""
                                    Else
                                        If IBS(n, 5) <> IBS(n, 4) Then
                                            RHSbbbb = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                            RHSc = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            RHScc = ""
                                            RHSst5 = ""
                                        End If
                                    End If
                                Else
                                    If IBS(n, 4) <> IBS(n, 3) Then
                                        RHSbbbb = Int(IBS(n, 4) * 1000000 * 1000 + 0.5) / 1000
                                        RHSc = Int(xBS(n, 4) * 1000 + 0.5)
                                        If IBS(n, 5) = IBS(n, 4) Then
                                            RHSc = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            RHScc = ""
                                            RHSst5 = ""
                                        Else
                                            If IBS(n, 5) <> IBS(n, 4) Then
                                                RHScc = Int(IBS(n, 5) * 1000000 * 1000 + 0.5) / 1000
                                                RHSst5 = Int(BlockSpan(XCount, n) / 1000 * 1000 + 0.5)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' No page-full test runs inside this loop, so the whole I-value block is written on
            ' the page where it started.
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHSIst1) / 2
            AuditFileWrite(e, RHSIst1)
            AuditFilePrint(e)
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHSst1) / 2
            AuditFileWrite(e, RHSst1)
            If XPosIncr >= 4 Then
                AuditFilePrint(e)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHSst2) / 2
                AuditFileWrite(e, RHSst2)
                AuditFilePrint(e)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHSst3) / 2
                AuditFileWrite(e, RHSst3)
            End If
            If XPosIncr >= 6 Then
                AuditFilePrint(e)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHSst4) / 2
                AuditFileWrite(e, RHSst4)
                AuditFilePrint(e)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHSbbb) / 2
                AuditFileWrite(e, RHSbbb)
            End If
            If XPosIncr >= 8 Then
                AuditFilePrint(e)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHSbbbb) / 2
                AuditFileWrite(e, RHSbbbb)
                AuditFilePrint(e)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHSc) / 2
                AuditFileWrite(e, RHSc)
            End If
            If XPosIncr = 10 Then
                AuditFilePrint(e)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHScc) / 2
                AuditFileWrite(e, RHScc)
                AuditFilePrint(e)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, RHSst5) / 2
                AuditFileWrite(e, RHSst5)
            End If

        Next n
        AuditFileBold = False
        AuditFilePrint(e)

        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Self wt deck (kPa)")
        For n = 1 To SpansInBlock(XCount)
            msg = Int(SelfwtDeck * 1000 + 0.5) / 1000
            ' Example: SelfwtDeck of 0.1 on a span with whole-span attachment prints 0.064.
            If XPos(n) = 123 And RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                msg = Int((SelfwtDeck - 0.03561575) * 1000 + 0.5) / 1000
            End If
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFileBold = False
        If XPosIncr >= 4 Then
            AuditFilePrint(e)

            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Self wt Obsatra JalroLia Plus™ (kPa)")
            For n = 1 To SpansInBlock(XCount)
                If XPos(n) = 0 Then
                    msg = ""
                Else
                    msg = Int(0.03561575 * 1000 + 0.5) / 1000
                End If
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFileBold = False
        End If
        AuditFileBold = True
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Loads")
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = False

        msg = "Stacked material loads (kPa)"
        If DesignStandard = "BS" Then msg = "Storage loads (kPa)"
        AuditFileWrite(e, msg)
        For n = 1 To SpansInBlock(XCount)
            msg = Int(StackdMat(OriginalSpanNo(XCount, n)) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub

        AuditFileWrite(e, "Live load (udl) (kPa)")

        For n = 1 To SpansInBlock(XCount)
            ' Example under BS: span 3600 gives 4.5 / 3600 × 1000 = 1.25, which is raised to 1.5.
            If DesignStandard = "AS" Then msg = 1
            If DesignStandard = "BS" Then
                LiveLoad = 4.5 / BlockSpan(XCount, n) * 1000
            End If
            If DesignStandard = "BS" And LiveLoad < 1.5 Then
                LiveLoad = 1.5
            End If
            If DesignStandard = "BS" Then msg = Int(LiveLoad * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        If DesignStandard = "AS" Then
            AuditFileWrite(e, "Heaped concrete load on 1.6m x 1.6m (kPa)")
            For n = 1 To SpansInBlock(XCount)
                ' The value is 3 kPa times FactorConcHeap, the same in every span column.
                msg = 3 * FactorConcHeap
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
        End If
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        For TRY_Renamed = 1 To 185
            AuditFileWrite(e, "*")
        Next TRY_Renamed
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub

        ' A cancel here ends the page call before the analysis sections.
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub

        MessageformForm.lblSubMessage.Text = "Generating analysis report... "
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        ' The step is counted only once the resume point is reached, as for the first step.
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        MessageformForm.Refresh()
        MessageformForm.Refresh()
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        ' This is skipped on page calls that start past the analysis section. When
        ' AuditFileSectionDone(4800) returns True, this page call ends here and the block
        ' continues in a later call.
        If PrintLineFile < 4800 Then
            FmwkAnalysisResultsFile(sender, e)
            If AuditFileSectionDone(4800) Then Exit Sub
        End If

        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub

        ' The same pattern applies to the design actions section, with 5300 as the code that
        ' follows it.
        If PrintLineFile < 5300 Then
            PrintFmwkDesActionsFile(sender, e)
            If AuditFileSectionDone(5300) Then Exit Sub
        End If

        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub

        ' The separator is written by whichever page call first reaches this point after both
        ' sections.
        For n = 1 To 185
            AuditFileWrite(e, "*")
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True

        MessageformForm.lblSubMessage.Text = "Generating design report for Stage I ..."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        MessageformForm.Refresh()
        MessageformForm.Refresh()

        AuditFileWrite(e, "DESIGN RESULTS")
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        AuditFilePrint(e)

        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Serviceability Design")
        AuditFilePrint(e)
        AuditFilePrint(e)
        AuditFileBold = False
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Maximum rib deflection (mm)")
        For n = 1 To SpansInBlock(XCount)
            msg = Int(MaxDef(XCount, n) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)

        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Minimum rib deflection (mm)")

        For n = 1 To SpansInBlock(XCount)
            msg = Int(MinDef(XCount, n) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Rib deflection limit = Span/" & "?")
        For n = 1 To SpansInBlock(XCount)
            msg = Int((FmwkDefLimit(OriginalSpanNo(XCount, n)) * 100 + 0.5)) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Rib deflection limit (mm)")
        For n = 1 To SpansInBlock(XCount)
            ' Example: span 4500 with FmwkDefLimit 250 gives 18 mm.
            msg = Int((BlockSpan(XCount, n) / FmwkDefLimit(OriginalSpanNo(XCount, n)) * 100 + 0.5)) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "OK?")

        For n = 1 To SpansInBlock(XCount)
            ' The test is strict, so a deflection of exactly 18 mm against that limit reads NOT
            ' OK.
            If BlockSpan(XCount, n) / FmwkDefLimit(OriginalSpanNo(XCount, n)) > System.Math.Abs(MinDef(XCount, n)) And BlockSpan(XCount, n) / FmwkDefLimit(OriginalSpanNo(XCount, n)) > System.Math.Abs(MaxDef(XCount, n)) Then
                msg = "OK"
            Else
                AuditFileBold = True
                msg = "NOT OK"
                AuditFileBold = False
            End If
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True

        If DesignStandard = "BS" Then
            ' This is the same storage-load flag as in PrintingFmwkAuditForms, rebuilt on every
            ' page call.
            XPosIncr = 0
            For n = 1 To NoofSpans
                If StackdMat(n) > 0 Then XPosIncr = 1
            Next n
        End If
        If DesignStandard = "AS" Or DesignStandard = "BS" And XPosIncr = 1 Then
            If DesignStandard = "AS" Then
                msg = "Design for Stage I Loads - live load and stacked material load"
            Else

                msg = "Design for storage load"
            End If

            AuditFileWrite(e, msg)

            AuditFilePrint(e)
            AuditFilePrint(e)
            AuditFileBold = False
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Max positive moment in span (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMom1(XCount, n) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Positive moment capacity (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' Example at AS BMT 0.75 with StackdMatPos 2, for an end span in the
                ' end-attachment case with MPosAcc 0.5: (2.85 + 0.5) × 0.82 = 2.747, printed as
                ' 2.75.
                RThis = (PosMomCapStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosCapStackdMat
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount)
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1

                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = (PosMomCapStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosCapStackdMat
                If PosMom1(XCount, n) <= RThis Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum negative moment (Mn*) (kNm/m)")

            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then RThis = NegMomLHS1(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then RThis = NegMomRHS1(XCount, n - 1)
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Negative moment capacity (Mncap) (kNm/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n <= SpansInBlock(XCount) Then
                        ' Example with four spans and no semi-continuity: supports 1, 2, 4 and 5
                        ' take MNegAcc, and support 3 takes it when support 1 or support 5 has
                        ' zero width.
                        If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                        BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                        If n >= 3 Then
                            If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                        End If
                    Else
                        XPosThis = 1
                    End If
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' Example: a base of 5.75 with MNegAcc 0.6 gives 6.35 at a plain support, and 6.35
                ' × 0.85 = 5.3975, rounded to 5.4, at a semi-continuous one.
                RThis = NegMomCapStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * MNegAcc
                NegMomAcc(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = NegMomAcc(n)
                If n <= SpansInBlock(XCount) Then
                    If -NegMomLHS1(XCount, n) <= RThis Then
                        msg = "OK"
                    Else
                        AuditFileBold = True
                        msg = "NOT OK"
                        AuditFileBold = False
                    End If

                ElseIf n = SpansInBlock(XCount) + 1 Then
                    If NegMomRHS1(XCount, n - 1) <= RThis Then
                        msg = "OK"
                    Else
                        AuditFileBold = True
                        msg = "NOT OK"
                        AuditFileBold = False
                    End If
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum reaction (R*) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then RThis = ReactionLHS1(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then RThis = ReactionRHS1(XCount, n - 1)
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Reaction capacity (Rcap) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n <= SpansInBlock(XCount) Then
                        If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                        BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                        If n >= 3 Then
                            If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                        End If
                    Else
                        XPosThis = 1
                    End If
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                If DesignStandard = "AS" Then
                    ' Example: BMT 1 with 30 mm of end bearing gives 23.17 / 1.5 × 1.3 = 20.08.
                    If BMT = 0.6 Then ReacCapEndStage1 = 9.152
                    If BMT = 0.75 Then ReacCapEndStage1 = 11.44
                    If BMT = 0.9 Then ReacCapEndStage1 = 18.47
                    If BMT = 1 Then ReacCapEndStage1 = 23.17
                    If BlockBearing(XCount, n) < 50 Then
                        ReacCapEndStage1 = ReacCapEndStage1 / (1 + 0.5 / BMT) * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                    End If
                    If BlockBearing(XCount, n) < 1 Then
                        ReacCapEndStage1 = 0.0001
                    End If
                    ' Example at BMT 0.9 with 100 mm of interior bearing: about 26.85, times 0.893
                    ' is 23.98, and times 1.972 is about 47.3.
                    ReacCapIntStage1 = BMT ^ 2 * 550 / 228 * 0.6892982456140351 * 0.955 * (2006 - 114.87119999999999 / BMT) / 150 / 0.6
                    If 1.06 - 0.15 / BMT < 1 Then
                        ReacCapIntStage1 = ReacCapIntStage1 * (1.06 - 0.15 / BMT)
                    End If
                    ' For the listed thicknesses, 150/BMT is at least 150, so above 150 mm the
                    ' 0.75 + 1.65/BMT factor is the one used.
                    If BlockBearing(XCount, n) > 150 Then
                        If 150 / BMT > 60 Then
                            ReacCapIntStage1 = ReacCapIntStage1 * (0.75 + 1.65 / BMT)
                        Else
                            ReacCapIntStage1 = ReacCapIntStage1 * (1 + 1.05 / BMT)
                        End If
                    Else
                        ' The formula switches at 60 times BMT: at 45 mm for BMT 0.75 and at 60 mm
                        ' for BMT 1.
                        If BlockBearing(XCount, n) / BMT > 60 Then
                            ReacCapIntStage1 = ReacCapIntStage1 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                        Else
                            ReacCapIntStage1 = ReacCapIntStage1 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                        End If
                    End If
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        If BlockBearing(XCount, n) < 1 Then
                            ' This 0.001 is replaced by 0.0001 at the end of the branch.
                            RThis = 0.001
                        Else
                            RThis = ReacCapEndStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                        End If

                    Else
                        RThis = ReacCapIntStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                    End If
                    If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                        If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                            If BlockBearing(XCount, n) < 1 Then
                                RThis = 0.001
                            Else
                                ' Here the all-spans increment is scaled by the support's
                                ' PhiIntEndCont.
                                RThis = RThis + PhiIntEndCont * REndAcc
                            End If
                        Else
                            RThis = RThis + PhiIntEndCont * RIntAcc
                        End If
                    End If
                    If (n = 1 Or n = SpansInBlock(XCount) + 1) And BlockBearing(XCount, n) < 1 Then
                        RThis = 0.0001
                    End If
                Else
                    StiffBearingEnd = BlockBearing(XCount, n)
                    StiffBearingInt = BlockBearing(XCount, n)
                    If StiffBearingEnd > 50 Then StiffBearingEnd = 50
                    If StiffBearingInt > 100 Then StiffBearingInt = 100
                    ' Example at BMT 0.75: 50 mm of end bearing gives about 13.90 kN/m.
                    ReacCapEndStage1 = 0.075 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(StiffBearingEnd / 50 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                    If BlockBearing(XCount, n) > 200 Then ReacCapEndStage1 = 0.075 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(4 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                    ' At BMT 0.75 with 100 mm of interior bearing, this gives about 35.84 kN/m.
                    ReacCapIntStage1 = 0.15 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(StiffBearingInt / 50 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        RThis = ReacCapEndStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                    Else
                        RThis = ReacCapIntStage1 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                    End If
                    If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                        If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                            RThis = RThis + REndAcc
                        Else
                            RThis = RThis + RIntAcc
                        End If
                    End If

                End If
                ReacAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = ReacAllow(n)
                If n <= SpansInBlock(XCount) Then
                    If ReactionLHS1(XCount, n) <= RThis Then
                        msg = "OK"
                    Else
                        AuditFileBold = True
                        msg = "NOT OK"
                        AuditFileBold = False
                    End If

                ElseIf n = SpansInBlock(XCount) + 1 Then
                    If ReactionRHS1(XCount, n - 1) <= RThis Then
                        msg = "OK"
                    Else
                        AuditFileBold = True
                        msg = "NOT OK"
                        AuditFileBold = False
                    End If
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Moment and reaction interaction constant")
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            If DesignStandard = "AS" Then
                AuditFileWrite(e, "Mn*/Mncap + 1.2 R*/Rcap =")
            Else
                AuditFileWrite(e, "Mn*/Mncap + R*/Rcap =")
            End If

            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then

                    If DesignStandard = "AS" Then
                        ' Example under AS: Mn* of 3 against 5 and R* of 12 against 20 give 0.6 +
                        ' 1.2 × 0.6 = 1.32, which is NOT OK against 1.2.
                        RThis = System.Math.Abs(NegMomLHS1(XCount, n)) / NegMomAcc(n) + 1.2 * ReactionLHS1(XCount, n) / ReacAllow(n)
                    Else
                        RThis = System.Math.Abs(NegMomLHS1(XCount, n)) / NegMomAcc(n) + ReactionLHS1(XCount, n) / ReacAllow(n)
                    End If
                Else
                    If DesignStandard = "AS" Then
                        RThis = System.Math.Abs(NegMomRHS1(XCount, n - 1)) / NegMomAcc(n) + 1.2 * ReactionRHS1(XCount, n - 1) / ReacAllow(n)
                    Else
                        RThis = System.Math.Abs(NegMomRHS1(XCount, n - 1)) / NegMomAcc(n) + ReactionRHS1(XCount, n - 1) / ReacAllow(n)
                    End If
                End If
                MomRAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum interaction constant")
            For n = 1 To SpansInBlock(XCount) + 1
                msg = IntActStage1
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = MomRAllow(n)
                If RThis <= IntActStage1 Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum Shear (V*) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If n = 1 Then
                    RThis = ShearLHS1(XCount, n)
                ElseIf n = SpansInBlock(XCount) + 1 Then
                    RThis = ShearRHS1(XCount, n - 1)
                Else
                    RThis = ShearLHS1(XCount, n)
                    If ShearRHS1(XCount, n - 1) > ShearLHS1(XCount, n) Then RThis = ShearRHS1(XCount, n - 1)
                End If
                Vallow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Shear capacity (Vcap) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' Example at BMT 0.9 with semi-continuity: 65.98 × 0.85 = 56.08.
                RThis = ShearCapStage1 * PhiIntEndCont
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = Vallow(n)
                If RThis <= ShearCapStage1 * PhiIntEndCont Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Moment and shear interaction constant")
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "(Mn*/Mncap)^2 + (V*/Vcap)^2 =")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                If n <= SpansInBlock(XCount) Then
                    RThis = (NegMomLHS1(XCount, n) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage1 * PhiIntEndCont)) ^ 2
                Else
                    RThis = (NegMomRHS1(XCount, n - 1) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage1 * PhiIntEndCont)) ^ 2
                End If
                MomVAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum interaction constant")
            For n = 1 To SpansInBlock(XCount) + 1
                msg = IntActShear
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = MomVAllow(n)
                If RThis <= IntActShear Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
        End If

        ' Under BS, no step is counted for the udl stage.
        If DesignStandard = "AS" Then
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating design report for Stage II - udl...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            If AuditFileLine >= AuditFileResume Then thisstep += 1
            MessageformForm.Refresh()
        End If

        AuditFileBold = True

        If DesignStandard = "AS" Then
            msg = "Design for Stage II Loads - concrete load and live load of 1kPa"
        Else
            msg = "Design for concrete loads and construction loads"
        End If
        AuditFileWrite(e, msg)

        AuditFilePrint(e)
        AuditFilePrint(e)
        AuditFileBold = False
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Max positive moment in span (kNm/m)")
        For n = 1 To SpansInBlock(XCount)
            msg = Int(PosMom2a(XCount, n) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Positive moment capacity (kNm/m)")
        For n = 1 To SpansInBlock(XCount)
            XPosThis = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
            End If
            If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            ' Example at AS BMT 0.75: with tests 3.9 × 1 = 3.9, and without them 3.96 × 0.82 =
            ' 3.25.
            RThis = (PosMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosMomStage2
            msg = Int(RThis * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "OK?")
        For n = 1 To SpansInBlock(XCount)
            XPosThis = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
            End If
            If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            RThis = (PosMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosMomStage2

            If PosMom2a(XCount, n) <= RThis Then
                msg = "OK"
            Else
                AuditFileBold = True
                msg = "NOT OK"
                AuditFileBold = False
            End If
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Maximum negative moment (Mn*) (kNm/m)")

        For n = 1 To SpansInBlock(XCount) + 1
            If n <= SpansInBlock(XCount) Then RThis = NegMomLHS2a(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then RThis = NegMomRHS2a(XCount, n - 1)
            msg = Int(RThis * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Negative moment capacity (Mncap) (kNm/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            XPosThis = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                If n <= SpansInBlock(XCount) Then
                    If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                    If n >= 3 Then
                        If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                    End If
                Else
                    XPosThis = 1
                End If
            End If
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            RThis = NegMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MNegAcc
            NegMomAcc(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            RThis = NegMomAcc(n)
            If n <= SpansInBlock(XCount) Then
                If -NegMomLHS2a(XCount, n) <= RThis Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If

            ElseIf n = SpansInBlock(XCount) + 1 Then
                If NegMomRHS2a(XCount, n - 1) <= RThis Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
            Else
                AuditFileBold = True
                msg = "NOT OK"
                AuditFileBold = False
            End If
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Maximum reaction (R*) (kN/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            If n <= SpansInBlock(XCount) Then RThis = ReactionLHS2a(XCount, n)
            If n = SpansInBlock(XCount) + 1 Then RThis = ReactionRHS2a(XCount, n - 1)
            msg = Int(RThis * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Reaction capacity (Rcap) (kN/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            XPosThis = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                If n <= SpansInBlock(XCount) Then
                    If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                    If n >= 3 Then
                        If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                    End If
                Else
                    XPosThis = 1
                End If
            End If
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            ' The wet-concrete replacement must stay after the plain formulas, since it overwrites
            ' both values.
            If DesignStandard = "AS" Then
                If BMT = 0.6 Then ReacCapEndStage2 = 9.152
                If BMT = 0.75 Then ReacCapEndStage2 = 11.44
                If BMT = 0.9 Then ReacCapEndStage2 = 18.47
                If BMT = 1 Then ReacCapEndStage2 = 23.17
                If BlockBearing(XCount, n) < 50 Then
                    ReacCapEndStage2 = ReacCapEndStage2 / (1 + 0.5 / BMT) * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                End If
                If BlockBearing(XCount, n) < 1 Then
                    ReacCapEndStage2 = 0.0001
                End If
                ReacCapIntStage2 = BMT ^ 2 * 550 / 228 * 0.6892982456140351 * 0.955 * (2006 - 114.87119999999999 / BMT) / 150 / 0.6
                If 1.06 - 0.15 / BMT < 1 Then
                    ReacCapIntStage2 = ReacCapIntStage2 * (1.06 - 0.15 / BMT)
                End If
                If BlockBearing(XCount, n) > 150 Then
                    If 150 / BMT > 60 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 1.65 / BMT)
                    Else
                        ReacCapIntStage2 = ReacCapIntStage2 * (1 + 1.05 / BMT)
                    End If
                Else
                    If BlockBearing(XCount, n) / BMT > 60 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                    Else
                        ReacCapIntStage2 = ReacCapIntStage2 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                    End If
                End If
                If WetConcRes = 1 Then
                    ' Example at BMT 0.75 with 30 mm of end bearing: about 7.09, times 0.65 is
                    ' 4.61, and times 1.4 is 6.45.
                    ReacCapEndStage2 = 7.5 * BMT ^ 2 * 550 * 0.5339473684210527 * 0.955 * (1 - 0.0761646 / BMT) / 150
                    If 1.15 - 0.375 / BMT <= 1 Then
                        If 1.15 - 0.375 / BMT >= 0.5 Then
                            ReacCapEndStage2 = ReacCapEndStage2 * (1.15 - 0.375 / BMT)
                        Else
                            ReacCapEndStage2 = ReacCapEndStage2 * 0.5
                        End If
                    End If
                    If BlockBearing(XCount, n) <= 50 Then
                        ReacCapEndStage2 = ReacCapEndStage2 * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                    Else
                        ReacCapEndStage2 = ReacCapEndStage2 * (1 + 0.5 / BMT)
                    End If
                    If BlockBearing(XCount, n) < 1 Then
                        ReacCapEndStage2 = 0.0001
                    End If
                    ' Example at BMT 0.75 with 100 mm of bearing: about 15.33, times 0.86 is
                    ' 13.18, and times 2.217 is about 29.22.
                    ReacCapIntStage2 = 12.225000000000001 * BMT ^ 2 * 550 * 0.6892982456140351 * 0.955 * (1 - 0.057435599999999996 / BMT) / 150
                    If 1.06 - 0.15 / BMT <= 1 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (1.06 - 0.15 / BMT)
                    End If
                    If BlockBearing(XCount, n) <= 150 Then
                        If BlockBearing(XCount, n) / BMT > 60 Then
                            ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                        Else
                            ReacCapIntStage2 = ReacCapIntStage2 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                        End If
                    Else
                        If 150 / BMT > 60 Then
                            ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 1.65 / BMT)
                        Else
                            ReacCapIntStage2 = ReacCapIntStage2 * (1 + 1.05 / BMT)
                        End If
                    End If
                End If
                If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                    If BlockBearing(XCount, n) < 1 Then
                        RThis = 0.001
                    Else
                        RThis = ReacCapEndStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                    End If
                Else
                    RThis = ReacCapIntStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                End If
                If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        If BlockBearing(XCount, n) < 1 Then
                            RThis = 0.001
                        Else
                            ' REndAcc is added in full here, with no PhiIntEndCont factor, as in
                            ' the Stage II udl row of PrintingFmwkAuditForms.
                            RThis = RThis + REndAcc
                        End If
                    Else
                        RThis = RThis + RIntAcc
                    End If
                End If
                If (n = 1 Or n = SpansInBlock(XCount) + 1) And BlockBearing(XCount, n) < 1 Then
                    RThis = 0.0001
                End If
            Else
                StiffBearingEnd = BlockBearing(XCount, n)
                StiffBearingInt = BlockBearing(XCount, n)
                If StiffBearingEnd > 50 Then StiffBearingEnd = 50
                If StiffBearingInt > 100 Then StiffBearingInt = 100
                ReacCapEndStage2 = 0.075 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(StiffBearingEnd / 50 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                If BlockBearing(XCount, n) > 200 Then ReacCapEndStage2 = 0.075 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(4 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                ReacCapIntStage2 = 0.15 * BMT ^ 2 * Math.Sqrt(115500000) * (1 - 0.1 * Math.Sqrt(2.5 / BMT)) * (0.5 + Math.Sqrt(StiffBearingInt / 50 / BMT)) * 3.4 / 1000 * 2 / 300 * 1000
                If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                    RThis = ReacCapEndStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                Else
                    RThis = ReacCapIntStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                End If
                If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        RThis = RThis + REndAcc
                    Else
                        RThis = RThis + RIntAcc
                    End If
                End If
            End If
            ' ReacAllow now holds the Stage II udl values for the checks that follow.
            ReacAllow(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            RThis = ReacAllow(n)
            If n <= SpansInBlock(XCount) Then
                If ReactionLHS2a(XCount, n) <= RThis Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If

            ElseIf n = SpansInBlock(XCount) + 1 Then
                If ReactionRHS2a(XCount, n - 1) <= RThis Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
            Else
                AuditFileBold = True
                msg = "NOT OK"
                AuditFileBold = False
            End If
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Moment and reaction interaction constant")
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        If DesignStandard = "AS" Then
            AuditFileWrite(e, "Mn*/Mncap + " & FactorReac & " R*/Rcap =")
        Else
            AuditFileWrite(e, "Mn*/Mncap + R*/Rcap =")
        End If

        For n = 1 To SpansInBlock(XCount) + 1
            If n <= SpansInBlock(XCount) Then
                If DesignStandard = "AS" Then
                    RThis = System.Math.Abs(NegMomLHS2a(XCount, n)) / NegMomAcc(n) + FactorReac * ReactionLHS2a(XCount, n) / ReacAllow(n)
                Else
                    RThis = System.Math.Abs(NegMomLHS2a(XCount, n)) / NegMomAcc(n) + ReactionLHS2a(XCount, n) / ReacAllow(n)
                End If
            Else
                If DesignStandard = "AS" Then
                    RThis = System.Math.Abs(NegMomRHS2a(XCount, n - 1)) / NegMomAcc(n) + FactorReac * ReactionRHS2a(XCount, n - 1) / ReacAllow(n)
                Else
                    RThis = System.Math.Abs(NegMomRHS2a(XCount, n - 1)) / NegMomAcc(n) + ReactionRHS2a(XCount, n - 1) / ReacAllow(n)
                End If
            End If
            MomRAllow(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Maximum interaction constant")
        For n = 1 To SpansInBlock(XCount) + 1
            msg = IntActStage2
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            RThis = MomRAllow(n)
            If RThis <= IntActStage2 Then
                msg = "OK"
            Else
                AuditFileBold = True
                msg = "NOT OK"
                AuditFileBold = False
            End If
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Maximum Shear (V*) (kN/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            If n = 1 Then
                RThis = ShearLHS2a(XCount, n)
            ElseIf n = SpansInBlock(XCount) + 1 Then
                RThis = ShearRHS2a(XCount, n - 1)
            Else
                RThis = ShearLHS2a(XCount, n)
                If ShearRHS2a(XCount, n - 1) > ShearLHS2a(XCount, n) Then RThis = ShearRHS2a(XCount, n - 1)
            End If
            Vallow(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Shear capacity (Vcap) (kN/m)")
        For n = 1 To SpansInBlock(XCount) + 1
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            RThis = ShearCapStage2 * PhiIntEndCont
            msg = Int(RThis * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            RThis = Vallow(n)
            If RThis <= ShearCapStage2 * PhiIntEndCont Then
                msg = "OK"
            Else
                AuditFileBold = True
                msg = "NOT OK"
                AuditFileBold = False
            End If
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Moment and shear interaction constant")
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "(Mn*/Mncap)^2 + (V*/Vcap)^2 =")
        For n = 1 To SpansInBlock(XCount) + 1
            If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                PhiIntEndCont = 0.85
            Else
                PhiIntEndCont = 1
            End If
            If n <= SpansInBlock(XCount) Then
                ' Example: Mn* of -4 against 7.98 and V* of 25 against 81.78 give 0.251 + 0.093,
                ' printed as 0.34.
                RThis = (NegMomLHS2a(XCount, n) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage2 * PhiIntEndCont)) ^ 2
            Else
                RThis = (NegMomRHS2a(XCount, n - 1) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage2 * PhiIntEndCont)) ^ 2
            End If
            MomVAllow(n) = RThis
            msg = Int(RThis * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Maximum interaction constant")
        For n = 1 To SpansInBlock(XCount) + 1
            msg = IntActShear
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "OK?")
        For n = 1 To SpansInBlock(XCount) + 1
            RThis = MomVAllow(n)
            If RThis <= IntActShear Then
                msg = "OK"
            Else
                AuditFileBold = True
                msg = "NOT OK"
                AuditFileBold = False
            End If
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next n
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub

        If DesignStandard = "AS" Then
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating design report - Stage II - heaped load ...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            If AuditFileLine >= AuditFileResume Then thisstep += 1
            MessageformForm.Refresh()
        End If
        ' The heaped section is written only under AS.
        If DesignStandard = "AS" Then
            AuditFileBold = True
            msg = "Design for Stage II Loads - concrete load and live load of 3kPa over 1.6m x 1.6m area"
            AuditFileWrite(e, msg)
            AuditFilePrint(e)
            AuditFilePrint(e)
            AuditFileBold = False
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Max positive moment in span (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                msg = Int(PosMom2b(XCount, n) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Positive moment capacity (kNm/m)")
            For n = 1 To SpansInBlock(XCount)
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = (PosMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosMomStage2
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount)
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n = 1 Or n = SpansInBlock(XCount) Or n = 2 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                    BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And (BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1) Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = (PosMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MPosAcc) * PhiPosMomStage2

                If PosMom2b(XCount, n) <= RThis Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum negative moment (Mn*) (kNm/m)")

            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then RThis = NegMomLHS2b(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then RThis = NegMomRHS2b(XCount, n - 1)
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Negative moment capacity (Mncap) (kNm/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n <= SpansInBlock(XCount) Then
                        If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                        BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                        If n >= 3 Then
                            If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                        End If
                    Else
                        XPosThis = 1
                    End If
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = NegMomCapStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * MNegAcc
                NegMomAcc(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = NegMomAcc(n)
                If n <= SpansInBlock(XCount) Then
                    If -NegMomLHS2b(XCount, n) <= RThis Then
                        msg = "OK"
                    Else
                        AuditFileBold = True
                        msg = "NOT OK"
                        AuditFileBold = False
                    End If

                ElseIf n = SpansInBlock(XCount) + 1 Then
                    If NegMomRHS2b(XCount, n - 1) <= RThis Then
                        msg = "OK"
                    Else
                        AuditFileBold = True
                        msg = "NOT OK"
                        AuditFileBold = False
                    End If
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum reaction (R*) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then RThis = ReactionLHS2b(XCount, n)
                If n = SpansInBlock(XCount) + 1 Then RThis = ReactionRHS2b(XCount, n - 1)
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Reaction capacity (Rcap) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                XPosThis = 0
                If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 0 Then
                    If n <= SpansInBlock(XCount) Then
                        If n = 1 Or n = 2 Or n = SpansInBlock(XCount) Or n = 3 And BlockSupportWidth(XCount, 1) = 0 Or n = SpansInBlock(XCount) - 1 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Or
                        BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then XPosThis = 1
                        If n >= 3 Then
                            If BlockSupIntEndCont(XCount, n - 1) = 1 Then XPosThis = 1
                        End If
                    Else
                        XPosThis = 1
                    End If
                End If
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                ' The udl values in ReacAllow are not reused; the same formulas run again for the
                ' heaped checks.
                If BMT = 0.6 Then ReacCapEndStage2 = 9.152
                If BMT = 0.75 Then ReacCapEndStage2 = 11.44
                If BMT = 0.9 Then ReacCapEndStage2 = 18.47
                If BMT = 1 Then ReacCapEndStage2 = 23.17
                If BlockBearing(XCount, n) < 50 Then
                    ReacCapEndStage2 = ReacCapEndStage2 / (1 + 0.5 / BMT) * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                End If
                If BlockBearing(XCount, n) < 1 Then
                    ReacCapEndStage2 = 0.0001
                End If
                ReacCapIntStage2 = BMT ^ 2 * 550 / 228 * 0.6892982456140351 * 0.955 * (2006 - 114.87119999999999 / BMT) / 150 / 0.6
                If 1.06 - 0.15 / BMT < 1 Then
                    ReacCapIntStage2 = ReacCapIntStage2 * (1.06 - 0.15 / BMT)
                End If
                If BlockBearing(XCount, n) > 150 Then
                    If 150 / BMT > 60 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 1.65 / BMT)
                    Else
                        ReacCapIntStage2 = ReacCapIntStage2 * (1 + 1.05 / BMT)
                    End If
                Else
                    If BlockBearing(XCount, n) / BMT > 60 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                    Else
                        ReacCapIntStage2 = ReacCapIntStage2 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                    End If
                End If
                If WetConcRes = 1 Then
                    ReacCapEndStage2 = 7.5 * BMT ^ 2 * 550 * 0.5339473684210527 * 0.955 * (1 - 0.0761646 / BMT) / 150
                    If 1.15 - 0.375 / BMT <= 1 Then
                        If 1.15 - 0.375 / BMT >= 0.5 Then
                            ReacCapEndStage2 = ReacCapEndStage2 * (1.15 - 0.375 / BMT)
                        Else
                            ReacCapEndStage2 = ReacCapEndStage2 * 0.5
                        End If
                    End If
                    If BlockBearing(XCount, n) <= 50 Then
                        ReacCapEndStage2 = ReacCapEndStage2 * (1 + 0.01 * BlockBearing(XCount, n) / BMT)
                    Else
                        ReacCapEndStage2 = ReacCapEndStage2 * (1 + 0.5 / BMT)
                    End If
                    If BlockBearing(XCount, n) < 1 Then
                        ReacCapEndStage2 = 0.0001
                    End If
                    ReacCapIntStage2 = 12.225000000000001 * BMT ^ 2 * 550 * 0.6892982456140351 * 0.955 * (1 - 0.057435599999999996 / BMT) / 150
                    If 1.06 - 0.15 / BMT <= 1 Then
                        ReacCapIntStage2 = ReacCapIntStage2 * (1.06 - 0.15 / BMT)
                    End If
                    If BlockBearing(XCount, n) <= 150 Then
                        If BlockBearing(XCount, n) / BMT > 60 Then
                            ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 0.011 * BlockBearing(XCount, n) / BMT)
                        Else
                            ReacCapIntStage2 = ReacCapIntStage2 * (1 + 0.007 * BlockBearing(XCount, n) / BMT)
                        End If
                    Else
                        If 150 / BMT > 60 Then
                            ReacCapIntStage2 = ReacCapIntStage2 * (0.75 + 1.65 / BMT)
                        Else
                            ReacCapIntStage2 = ReacCapIntStage2 * (1 + 1.05 / BMT)
                        End If
                    End If
                End If
                If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                    RThis = ReacCapEndStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * REndAcc
                Else
                    RThis = ReacCapIntStage2 * PhiIntEndCont + XPosThis * PhiIntEndCont * RIntAcc
                End If
                If RibAttach = 1 And (HPPlusEnds = 0 Or HPPlusEnds = 1 And HPPlusAllSpans(XCount) = 1) Then
                    If n = 1 Or n = SpansInBlock(XCount) + 1 Then
                        ' The increment is scaled by PhiIntEndCont here, unlike in the Stage II
                        ' udl row.
                        RThis = RThis + REndAcc * PhiIntEndCont
                    Else
                        RThis = RThis + RIntAcc * PhiIntEndCont
                    End If
                End If
                If (n = 1 Or n = SpansInBlock(XCount) + 1) And BlockBearing(XCount, n) < 1 Then
                    RThis = 0.0001
                End If
                ReacAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = ReacAllow(n)
                If n <= SpansInBlock(XCount) Then
                    If ReactionLHS2b(XCount, n) <= RThis Then
                        msg = "OK"
                    Else
                        AuditFileBold = True
                        msg = "NOT OK"
                        AuditFileBold = False
                    End If

                ElseIf n = SpansInBlock(XCount) + 1 Then
                    If ReactionRHS2b(XCount, n - 1) <= RThis Then
                        msg = "OK"
                    Else
                        AuditFileBold = True
                        msg = "NOT OK"
                        AuditFileBold = False
                    End If
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Moment and reaction interaction constant")
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Mn*/Mncap + " & FactorReac & " R*/Rcap =")

            For n = 1 To SpansInBlock(XCount) + 1
                If n <= SpansInBlock(XCount) Then

                    ' Example: ratios of 0.5 and 0.8 give 0.5 + 1.2 × 0.8 = 1.46 without tests,
                    ' which is NOT OK.
                    RThis = System.Math.Abs(NegMomLHS2b(XCount, n)) / NegMomAcc(n) + FactorReac * ReactionLHS2b(XCount, n) / ReacAllow(n)

                Else
                    RThis = System.Math.Abs(NegMomRHS2b(XCount, n - 1)) / NegMomAcc(n) + FactorReac * ReactionRHS2b(XCount, n - 1) / ReacAllow(n)
                End If
                MomRAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum interaction constant")
            For n = 1 To SpansInBlock(XCount) + 1
                msg = IntActStage2
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = MomRAllow(n)
                If RThis <= IntActStage2 Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum Shear (V*) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If n = 1 Then
                    RThis = ShearLHS2b(XCount, n)
                ElseIf n = SpansInBlock(XCount) + 1 Then
                    RThis = ShearRHS2b(XCount, n - 1)
                Else
                    RThis = ShearLHS2b(XCount, n)
                    If ShearRHS2b(XCount, n - 1) > ShearLHS2b(XCount, n) Then RThis = ShearRHS2b(XCount, n - 1)
                End If
                Vallow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Shear capacity (Vcap) (kN/m)")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = ShearCapStage2 * PhiIntEndCont
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                RThis = Vallow(n)
                If RThis <= ShearCapStage2 * PhiIntEndCont Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Moment and shear interaction constant")
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "(Mn*/Mncap)^2 + (V*/Vcap)^2 =")
            For n = 1 To SpansInBlock(XCount) + 1
                If IntEndContinuity = 1 And HPPlusExtra = 1 And BlockSupIntEndCont(XCount, n) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
                If n <= SpansInBlock(XCount) Then
                    ' Example: Mn* of 2 against 5.75 and V* of 10 against 38.93 give 0.121 +
                    ' 0.066, printed as 0.19.
                    RThis = (NegMomLHS2b(XCount, n) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage2 * PhiIntEndCont)) ^ 2
                Else
                    RThis = (NegMomRHS2b(XCount, n - 1) / NegMomAcc(n)) ^ 2 + (Vallow(n) / (ShearCapStage2 * PhiIntEndCont)) ^ 2
                End If
                MomVAllow(n) = RThis
                msg = Int(RThis * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Maximum interaction constant")
            For n = 1 To SpansInBlock(XCount) + 1
                msg = IntActShear
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "OK?")
            For n = 1 To SpansInBlock(XCount) + 1
                RThis = MomVAllow(n)
                If RThis <= IntActShear Then
                    msg = "OK"
                Else
                    AuditFileBold = True
                    msg = "NOT OK"
                    AuditFileBold = False
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next n
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
        End If

        ' If the page is full at this last check, the sub leaves before PrintLineFile is set to
        ' 2000.
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        ' This is reached only when all rows fit. Setting 2000 makes the next call treat the
        ' following block as a fresh start, without the supports header.
        PrintLineFile = 2000
        Exit Sub
ErrorHandler:
        ' The handling is the same as in PrintingFmwkAuditForms: a cancel message returns quietly,
        ' and any other error is shown and the project saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
            Exit Sub
        End If

    End Sub

End Module
