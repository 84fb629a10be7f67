' Prints the formwork input data as a table with one column per span, followed by sentences
' describing the ponding, stacking, propping and pattern-loading options. Each row writes a label
' at the left margin, then centres each span's value in its own column, and calls CheckPageNew
' after every completed line. The module-level msg variable holds the text of each value and
' sentence in turn, and MsgStatus is assigned before the first page check. Which rows and
' sentences appear depends on DesignStandard, ProvProp, FrameType, PropType and PropSpacing, all
' read from module state.
Option Strict Off
Option Explicit On
Partial Module PrintingFormsReqd
    Public Sub FmwkInputDataPrint()
        Dim StackdStr As String
        Dim Index As Integer
        Printer.FontBold = True
        Printer.FontSize = 12
        Printer.CurrentX = 10
        Printer.Write("FORMWORK MODE DATA")
        ' MsgStatus is set before the first CheckPageNew call, so this value is already in place
        ' for every page check made while this section prints.
        MsgStatus = "FORMWORK MODE DATA (CONTINUED)"
        CheckPageNew()
        Printer.Print()
        Printer.FontSize = 10
        Printer.Print()
        Printer.CurrentX = 10
        Printer.Write("Span number")
        For Index = 1 To NoofSpans
            msg = CStr(Index)
            ' Centres each span number on its column, whose centre is 42.5 plus 5 for each span
            ' after the first, less half the text width; span 3 centres at 52.5. Every data row
            ' below uses the same formula, so values line up under their span numbers.
            Printer.CurrentX = 42.5 + (Index - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next Index
        ' Bold is turned off only after the header row, so the heading and span numbers print bold
        ' and all data rows print regular.
        Printer.FontBold = False
        Printer.Print()
        CheckPageNew()
        Printer.Write("Rib deflection limit = span/?")
        For Index = 1 To NoofSpans
            msg = CStr(FmwkDefLimit(Index))
            Printer.CurrentX = 42.5 + (Index - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next Index
        Printer.Print()
        CheckPageNew()
        ' The maximum deflection row appears only for the BS standard; other standards go straight
        ' to the concrete density row.
        If DesignStandard = "BS" Then
            Printer.Write("Maximum deflection (mm)")
            For Index = 1 To NoofSpans
                msg = CStr(MaxFmwkDef(Index))
                Printer.CurrentX = 42.5 + (Index - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next Index
            Printer.Print()
            CheckPageNew()
        End If
        Printer.Write("Concrete density (kg/m3)")
        For Index = 1 To NoofSpans
            msg = CStr(ConcDens(Index))
            Printer.CurrentX = 42.5 + (Index - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next Index
        Printer.Print()
        CheckPageNew()
        ' Only the label wording depends on the standard; the values always come from ReoAllow.
        If DesignStandard = "AS" Then
            Printer.Write("Reo weight allowance (kg/m3)")
        Else
            Printer.Write("Reinforcement weight allowance (kg/m3)")
        End If
        For Index = 1 To NoofSpans
            msg = CStr(ReoAllow(Index))
            Printer.CurrentX = 42.5 + (Index - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next Index
        Printer.Print()
        CheckPageNew()
        If DesignStandard = "AS" Then
            Printer.Write("Stackd material loads (kPa)")
        Else
            Printer.Write("Storage material loads (kPa)")
        End If
        For Index = 1 To NoofSpans
            msg = CStr(StackdMat(Index))
            Printer.CurrentX = 42.5 + (Index - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next Index
        Printer.Print()
        ' The second blank line separates the per-span table from the option sentences that
        ' follow.
        Printer.Print()
        CheckPageNew()
        If ProvPonding = 1 Then
            msg = "Ponded concrete included in calculations."
        Else
            msg = "Ponded concrete ignored."
        End If
        Printer.Write(msg)
        Printer.Print()
        CheckPageNew()
        ' StackdStr acts as a flag. It becomes "1" if any span has a stacked load above zero
        ' (loads 0, 0, 1.5 give "1") and stays "0" when all are zero, in which case the
        ' stacking-position sentence is skipped.
        StackdStr = "0"
        For Index = 1 To NoofSpans
            If StackdMat(Index) > 0! Then
                StackdStr = "1"
            End If
        Next Index
        If StackdStr = "1" Then
            If StackdMatPos = 1 Then
                msg = "Materials to be stacked in pans."
            Else
                msg = "Materials to be stacked on the ribs."
            End If
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
        End If
        ' Sentences chosen in this branch are printed by the shared Write after the block. For a
        ' non-steel frame, only the "not added" sentence reaches it.
        If ProvProp = 0 Then
            msg = "Props not added automatically."
            If FrameType = "Steel" Then
                Printer.Write(msg)
                Printer.Print()
                CheckPageNew()
                If PropSpacing = 3 Then
                    msg = "All decking pans fixed to supports below."
                    Printer.Write(msg)
                    Printer.Print()
                    CheckPageNew()
                    ' When the wet-concrete increase is ignored and IntEndContinuity is 1, the
                    ' "ignored" sentence is printed at once and msg is replaced by the
                    ' semi-continuity sentence, so both lines appear. Otherwise, one capacity
                    ' sentence reaches the shared Write.
                    If WetConcRes = 1 Then
                        msg = "Capacity of decking increased based on wet concrete test results."
                    Else
                        msg = "Increased capacity of decking based on wet concrete test results ignored."
                        If IntEndContinuity = 1 Then
                            Printer.Write(msg)
                            Printer.Print()
                            CheckPageNew()
                            msg = "600mm long HPPlus pieces connected to decking to give semi-continuity where decking terminated at internal supports."
                        End If
                    End If
                Else
                    If PropSpacing = 4 Then
                        msg = "Not all decking pans fixed to supports below."
                    Else
                        ' For steel frames with PropSpacing other than 3 or 4, this jump skips the
                        ' shared Write, so the "not added" line already printed is the last
                        ' propping line.
                        GoTo PrintBS
                    End If
                End If
            End If
        Else
            ' When props are provided, the bearer width is always printed first, and msg is then
            ' rebuilt to describe the props.
            msg = "Width of bearers " & CStr(PropWidth) & "mm"
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
            If PropType = 1 Then
                If PropSpacing = 1 Then
                    msg = "Equally spaced individual props added automatically when required."
                Else
                    msg = "Individual props with internal spans 20% longer than end spans added automatically when required."
                End If
            ElseIf PropType = 2 Then
                ' Width codes 1 to 4 become the prefix 1200, 1500, 1800 or 2400. PropSpacing 1
                ' selects the equally spaced wording, and any other value selects the longer
                ' internal spans.
                If PropFrameWidth = 1 Then
                    msg = "1200"
                ElseIf PropFrameWidth = 2 Then
                    msg = "1500"
                ElseIf PropFrameWidth = 3 Then
                    msg = "1800"
                ElseIf PropFrameWidth = 4 Then
                    msg = "2400"
                End If
                If PropSpacing = 1 Then
                    msg = msg & "mm wide equally spaced propping frames added automatically when required."
                Else
                    msg = msg & "mm wide propping frames with internal spans 20% longer added automatically when required."
                End If
            ElseIf PropType = 3 Then
                ' Codes 7 and 8 give the double-frame prefixes 2/1200 and 2/1500.
                If PropFrameWidth = 7 Then
                    msg = "2/1200"
                ElseIf PropFrameWidth = 8 Then
                    msg = "2/1500"
                End If
                If PropSpacing = 1 Then
                    msg = msg & "mm wide equally spaced double propping frames added automatically when required."
                Else
                    msg = msg & "mm wide double propping frames with internal spans 20% longer added automatically when required."
                End If
            End If
        End If
        ' This shared output prints whichever sentence the branches above left in msg.
        Printer.Write(msg)
        Printer.Print()
        CheckPageNew()
' This point is reached both by falling through and by the GoTo above. The pattern-loading
' sentence appears only for BS, where AnalysisOpt 2 selects the simplified wording.
PrintBS:
        If DesignStandard = "BS" Then
            If AnalysisOpt = 2 Then
                msg = "Simplified pattern loading conditions used as per BS5950.4:1994."
            Else
                msg = "Accurate pattern loading conditions considered in analysis."
            End If
            Printer.Write(msg)
            Printer.Print()
            CheckPageNew()
        End If
    End Sub
End Module
