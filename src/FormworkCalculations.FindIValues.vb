' Builds three per-span stiffness arrays, I1C, I2C and I3C, for block XCount from IdeckDef,
' dividing by 1e12 and adding a fixed 120000 before the divide on spans near block ends and next
' to supports flagged by BlockSupIntEndCont. The first loop sets each span's base value and then
' overwrites it for end and continuity cases. The second loop raises neighbouring spans. Errors
' report a message and save the project unless the error text is the cancel message.
Imports System.Math

Partial Module FormworkCalculations

#Region "Variables"

#End Region

#Region "Find I Values"

    Private Sub FindIValues()

        On Error GoTo ErrHandler

        'Set up I values
        For n = 1 To SpansInBlock(XCount)
            ' Each later match re-derives from IdeckDef instead of adding to the current value, so
            ' a span meeting several conditions gets the 120000 only once.
            I1C(n) = IdeckDef(XCount, n) / 1000000000000
            I2C(n) = IdeckDef(XCount, n) / 1000000000000
            I3C(n) = IdeckDef(XCount, n) / 1000000000000
            'End span extra stiffness for endist span if there is no insitu support
            If n = 1 Or n = SpansInBlock(XCount) Or (n = 2 And BlockSupportWidth(XCount, 1) = 0) Then
                I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
                I2C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
                I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
            End If
            If n = SpansInBlock(XCount) - 1 Then
                If BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then
                    I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
                    I2C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
                    I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
                End If
            End If
            If HPPlusExtra = 1 And IntEndContinuity = 1 Then
                ' Supports are indexed 1 to SpansInBlock + 1, so span n checks indices n and n +
                ' 1.
                If BlockSupIntEndCont(XCount, n) = 1 Or BlockSupIntEndCont(XCount, n + 1) = 1 Then
                    I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
                    I2C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
                    I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
                End If
            End If
            'End span extra stiffness for 2nd span
            If n = 2 Then
                ' Only I1C is raised here and only I3C on the penultimate span. With 4 spans, span
                ' 2 gets a raised I1C and span 3 a raised I3C.
                I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
            End If
            'End span extra stiffness for penultimate span
            If n = SpansInBlock(XCount) - 1 Then
                I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
            End If
            'End span extra stiffness for 3rd span
            If n = 3 And BlockSupportWidth(XCount, 1) = 0 Then
                I1C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
            End If
            'End span extra stiffness for antepenultimate span
            If SpansInBlock(XCount) >= 3 Then
                If n = SpansInBlock(XCount) - 2 And BlockSupportWidth(XCount, SpansInBlock(XCount) + 1) = 0 Then
                    I3C(n) = (IdeckDef(XCount, n) + 120000) / 1000000000000
                End If
            End If
        Next n

        ' This runs as a separate pass because in the first loop, setting span n + 1 would be
        ' reset to its base value when the loop reached it.
        For n = 1 To SpansInBlock(XCount)
            If HPPlusExtra = 1 And IntEndContinuity = 1 Then
                If BlockSupIntEndCont(XCount, n) = 1 Then
                    If n + 1 <= SpansInBlock(XCount) Then
                        I1C(n + 1) = (IdeckDef(XCount, n + 1) + 120000) / 1000000000000
                    End If
                Else
                    ' Reached only when support n is unflagged. If both supports are flagged, only
                    ' the next span's I1C is raised.
                    If BlockSupIntEndCont(XCount, n + 1) = 1 Then
                        If n - 1 >= 1 Then
                            I3C(n - 1) = (IdeckDef(XCount, n - 1) + 120000) / 1000000000000
                        End If
                    End If
                End If
            End If
        Next n

        Exit Sub
ErrHandler:
        ' A cancel exits quietly. Any other error is shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact the Example Deck Company for advice. The project data will now be saved.")
        SaveProject()
    End Sub


#End Region

End Module
