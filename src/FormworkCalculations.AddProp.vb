Partial Module FormworkCalculations

    ''' <summary>
    ''' Adds temporary props to pour block XCount: stage one props heavy wet-concrete spans, and the
    ''' later stages run only while ReAnalyse is still 0, so props are added in one stage per call.
    ''' </summary>
    Public Sub AddProp()

        On Error GoTo Err_

        ' Flags are reset on every call because callers read ReAnalyse and TooManySpans after it
        ' returns.
        ReAnalyse = 0
        AddSpan = 0

        TooManySpans = 0

        'If the biggest span in the block is propable and is not propped, PropThis
        Dim MaxSpan As Single
        ' Marks are kept per original span number, so a span split earlier in this call is not
        ' propped again.
        For n = 1 To NoofSpans
            ProppedThisTime(n) = 0
        Next n
        ' MaxSpan is taken before any prop is added and stays fixed while spans are split below.
        MaxSpan = BlockSpan(XCount, 1)
        For n = 1 To SpansInBlock(XCount)
            If BlockSpan(XCount, n) > MaxSpan Then
                MaxSpan = BlockSpan(XCount, n)
            End If
        Next n


        'Add additional prop if deflection is exceeded
        n = 1
        ' SpansInBlock is read again on every pass, so spans added by a split extend the loop.
        Do Until n > SpansInBlock(XCount)
            ChangedSpans = 0
            ' Subtracting AddSpan maps the current position back to the row OldConcWt had before
            ' splits in this pass; 30 or more triggers a prop.
            If OldConcWt(XCount, n - AddSpan) >= 30 And ProppedThisTime(OriginalSpanNo(XCount, n)) = 0 Then
                Prop()
                'split spans require an additional count in spansborough to allow for stripping and refixing
                If TooManySpans = 1 Then
                    ' Leaving here skips ReDimensioningArraysFmwk and keeps any ReAnalyse already
                    ' set.
                    Exit Sub
                End If

                ReAnalyse = 1
            End If
            'NEW
            'Additional Splits are not allowed in step 6!

            If ChangedSpans = 1 Then
                ' When ChangedSpans is 1, n moves on by 2, stepping past the piece the split
                ' created.
                n = n + 1 + ChangedSpans
            Else
                n = n + 1
            End If
            ' The span count grows by 1, 2 for PropType 2 and 3 for PropType 3; for example, 4
            ' spans with PropType 3 become 7.
            If AddSpan > 0 And ChangedSpans > 0 Then
                SpansInBlock(XCount) = SpansInBlock(XCount) + 1
            End If
            If AddSpan > 0 And ChangedSpans > 0 And PropType = 2 Then
                SpansInBlock(XCount) = SpansInBlock(XCount) + 1
            End If
            If AddSpan > 0 And ChangedSpans > 0 And PropType = 3 Then
                SpansInBlock(XCount) = SpansInBlock(XCount) + 2
            End If
        Loop

        If ReAnalyse = 0 Then
            'If the biggest span is propable and not propped then Prop This
            AddSpan = 0
            n = 1
            Do Until n > SpansInBlock(XCount)
                ChangedSpans = 0
                If BlockSpan(XCount, n) = MaxSpan Then
                    If FmwkOK(XCount, n - AddSpan) = 0 And ProppedThisTime(OriginalSpanNo(XCount, n)) = 0 Then
                        'Check the possibility of split spans , Nov 3 -98
                        If n = 1 Or n = SpansInBlock(XCount) Then
                            Prop()
                            'split spans require an additional count in spansborough to allow for stripping and refixing
                            If TooManySpans = 1 Then
                                Exit Sub
                            End If

                            ReAnalyse = 1
                        Else
                            ' An inner longest span is propped only when neither end span ties
                            ' MaxSpan, because a tied end span is propped first.
                            If BlockSpan(XCount, 1) <> MaxSpan And BlockSpan(XCount, SpansInBlock(XCount)) <> MaxSpan Then
                                Prop()

                                'split spans require an additional count in spansborough to allow for stripping and refixing
                                If TooManySpans = 1 Then
                                    Exit Sub
                                End If

                                ReAnalyse = 1
                            End If
                        End If
                    End If
                End If

                'split spans require an additional count in spansborough to allow for stripping and refixing
                If AddSpan > 0 And ChangedSpans > 0 Then
                    SpansInBlock(XCount) = SpansInBlock(XCount) + 1
                End If
                If AddSpan > 0 And ChangedSpans > 0 And PropType = 2 Then
                    SpansInBlock(XCount) = SpansInBlock(XCount) + 1
                End If
                If AddSpan > 0 And ChangedSpans > 0 And PropType = 3 Then
                    SpansInBlock(XCount) = SpansInBlock(XCount) + 2
                End If

                If ChangedSpans = 1 Then
                    n = n + 1 + ChangedSpans
                Else
                    n = n + 1
                End If
            Loop
        End If
        If ReAnalyse = 0 Then
            'If the biggest span is propable and not propped then Prop This
            AddSpan = 0
            n = 1
            ChangedSpans = 0
            If FmwkOK(XCount, n) = 0 And ProppedThisTime(OriginalSpanNo(XCount, n)) = 0 Then
                Prop()

                'split spans require an additional count in spansborough to allow for stripping and refixing
                If TooManySpans = 1 Then
                    Exit Sub
                End If

                ReAnalyse = 1
            End If
            'split spans require an additional count in spansborough to allow for stripping and refixing

            If AddSpan > 0 And ChangedSpans > 0 Then
                SpansInBlock(XCount) = SpansInBlock(XCount) + 1
            End If
            If AddSpan > 0 And ChangedSpans > 0 And PropType = 2 Then
                SpansInBlock(XCount) = SpansInBlock(XCount) + 1
            End If
            If AddSpan > 0 And ChangedSpans > 0 And PropType = 3 Then
                SpansInBlock(XCount) = SpansInBlock(XCount) + 2
            End If

            ' The last span is found after any growth from propping the first span.
            n = SpansInBlock(XCount)
            ChangedSpans = 0
            If FmwkOK(XCount, n - AddSpan) = 0 And ProppedThisTime(OriginalSpanNo(XCount, n)) = 0 Then
                Prop()

                'split spans require an additional count in spansborough to allow for stripping and refixing
                If TooManySpans = 1 Then
                    Exit Sub
                End If

                ReAnalyse = 1
            End If
            'split spans require an additional count in spansborough to allow for stripping and refixing

            If AddSpan > 0 And ChangedSpans > 0 Then
                SpansInBlock(XCount) = SpansInBlock(XCount) + 1
            End If
            If AddSpan > 0 And ChangedSpans > 0 And PropType = 2 Then
                SpansInBlock(XCount) = SpansInBlock(XCount) + 1
            End If
            If AddSpan > 0 And ChangedSpans > 0 And PropType = 3 Then
                SpansInBlock(XCount) = SpansInBlock(XCount) + 2
            End If
        End If
        If ReAnalyse = 0 Then
            ' Prop the non propped span
            AddSpan = 0
            n = 1
            Do Until n > SpansInBlock(XCount)
                ChangedSpans = 0
                If FmwkOK(XCount, n - AddSpan) = 0 And ProppedThisTime(OriginalSpanNo(XCount, n)) = 0 Then
                    Prop()

                    'split spans require an additional count in spansborough to allow for stripping and refixing
                    If TooManySpans = 1 Then
                        Exit Sub
                    End If

                    ReAnalyse = 1
                End If
                'split spans require an additional count in spansborough to allow for stripping and refixing

                If AddSpan > 0 And ChangedSpans > 0 Then
                    SpansInBlock(XCount) = SpansInBlock(XCount) + 1
                End If
                If AddSpan > 0 And ChangedSpans > 0 And PropType = 2 Then
                    SpansInBlock(XCount) = SpansInBlock(XCount) + 1
                End If
                If AddSpan > 0 And ChangedSpans > 0 And PropType = 3 Then
                    SpansInBlock(XCount) = SpansInBlock(XCount) + 2
                End If

                If ChangedSpans = 1 Then
                    n = n + 1 + ChangedSpans
                Else
                    n = n + 1
                End If
            Loop
        End If
        ' This runs only when no stage stopped on TooManySpans.
        ReDimensioningArraysFmwk()
        Exit Sub
Err_:
        ' A cancelled dialog ends quietly, with no message and no save.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))

        MsgBox("Please contact Northwind Decking for advice. The project data will now be saved.")
        SaveProject()

    End Sub
End Module
