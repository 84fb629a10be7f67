Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module FormworkCalculations

    Public Sub DesignFormworkBS()

    End Sub
    ''' <summary>
    ''' Runs three positive-moment checks on every span of block xcount and colours the result
    ''' boxes. A failure only ever clears DesignOK(xcount) and FmwkOK(xcount, n) and appends to
    ''' FmwkFail. Nothing here sets them back to passing, so the caller must reset them before a new
    ''' run.
    ''' </summary>
    Public Sub DesignFmwkPosMom(ByRef xcount As Object)

        Dim FMNoFSpans As Short

        ' Any runtime error in the loop, including an index out of range in the block or span
        ' arrays, jumps to BadData.
        On Error GoTo BadData

        ' Zero spans skips the loop, and no flags change.
        FMNoFSpans = SpansInBlock(xcount)

        For n = 1 To (FMNoFSpans)

            'set hpplusfac factor
            HPPlusFac = 0
            If RibAttach = 1 And HPPlusEnds = 1 And HPPlusAllSpans(xcount) = 0 Then
                ' And binds tighter than Or. This passes for the first or last span, the second
                ' span when support 1 has zero width, the second-last span when the last support
                ' has zero width, or a span with an interior end-continuity support at either end.
                ' VB's Or does not short-circuit, so BlockSupIntEndCont(xcount, n + 1) is read for
                ' every span. Support entries must therefore run to SpansInBlock + 1.
                If n = 1 Or n = SpansInBlock(xcount) Or n = 2 And _
                BlockSupportWidth(xcount, 1) = 0 Or n = (SpansInBlock(xcount) - 1) And _
                BlockSupportWidth(xcount, SpansInBlock(xcount) + 1) = 0 Or _
                BlockSupIntEndCont(xcount, n) = 1 Or BlockSupIntEndCont(xcount, (n + 1)) = 1 Then
                    HPPlusFac = 1
                End If
            End If

            ' Span n lies between supports n and n + 1. The 0.85 reduction applies when either of
            ' those supports has interior end continuity.
            If IntEndContinuity = 1 And HPPlusExtra = 1 Then
                'reduce PhiIntEndCont
                If BlockSupIntEndCont(xcount, n) = 1 Or BlockSupIntEndCont(xcount, (n + 1)) = 1 Then
                    PhiIntEndCont = 0.85
                Else
                    PhiIntEndCont = 1
                End If
            Else
                PhiIntEndCont = 1
            End If

            'Check positive moment
            'Allowable moment now includes progressive loading stacked mat. effect
            'Text boxes changed to show MposCapStackdMat for stacked matting option - otherwise show MPosCap
            'Copy stacked mat info to MposCap labels
            Quantity = PosMom1(xcount, n)
            ' PhiIntEndCont scales both the base and the bonus term. For example, with capacity
            ' 10, PhiIntEndCont 0.85, HPPlusFac 1, MPosAcc 2 and phi 0.9, the result is (8.5 +
            ' 1.7) * 0.9 = 9.18. With HPPlusFac 0 it is 7.65.
            Allowable = (MPosCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCapStackdMat

            ' Equality counts as a pass.
            If Allowable >= Quantity Then 'OK
                FormworkDesignForm.txtPosMom1(n).ForeColor = System.Drawing.Color.Black
                FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Black
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom1(n).Font.Size, System.Drawing.FontStyle.Regular)
                FormworkDesignForm.txtPosMom1(n).Font = fthis1
                Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Regular)
                FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1

            Else 'Fail
                'set font to Red
                FormworkDesignForm.txtPosMom1(n).ForeColor = System.Drawing.Color.Red
                FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom1(n).Font.Size, System.Drawing.FontStyle.Bold)
                FormworkDesignForm.txtPosMom1(n).Font = fthis1
                Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1
                DesignOK(xcount) = 0
                FmwkOK(xcount, n) = 0
                ' Tags are comma-terminated and accumulate, so one span can read
                ' "Posmom1,Posmom2b,".
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "Posmom1,"
            End If

            ' This rounds to two decimals with halves going up, so 3.456 shows as 3.46.
            FormworkDesignForm.txtPosMom1(n).Text = (Int(PosMom1(xcount, n) * 100.0# + 0.5) / 100.0#)
            'positive moment cap - update

            FormworkDesignForm.txtPosMomCap1(n).Text = (Int((MPosCapStackdMat * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCapStackdMat * 100.0! + 0.5) / 100.0#)

            'check positive moment at support 1 against positive moment capacity between supports 1 and 2
            'Only for simple spans, cantilever and essentially simple spans

            Quantity = PosMom2a(xcount, n)
            ' Same form as the first check, but it uses the plain capacity and its own phi.
            Allowable = (MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap

            If Allowable >= Quantity Then 'OK

                FormworkDesignForm.txtPosMom2a(n).ForeColor = System.Drawing.Color.Black
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom2a(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom2a(n).Font.Size, System.Drawing.FontStyle.Regular)
                FormworkDesignForm.txtPosMom2a(n).Font = fthis1

                'Set positive moment capacity font (if positive moment has not been calculated)
                If StackdMatPos = 1 And WetConcRes = 0 Then
                    ' This reads the colour the first check left this iteration. A pass here must
                    ' not clear a failure already shown, so the first check has to run before this
                    ' one.
                    If FormworkDesignForm.txtPosMomCap1(n).ForeColor <> System.Drawing.Color.Red Then
                        FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Black
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Regular)
                        FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1
                    Else
                        FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                        FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1

                    End If
                ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                    FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Black
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Regular)
                    FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1
                End If
            Else 'Fail
                ''set font to red
                FormworkDesignForm.txtPosMom2a(n).ForeColor = System.Drawing.Color.Red
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom2a(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom2a(n).Font.Size, System.Drawing.FontStyle.Bold)
                FormworkDesignForm.txtPosMom2a(n).Font = fthis1

                'set font to red for positive moment capacity between supports
                If StackdMatPos = 1 And WetConcRes = 0 Then
                    FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                    FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1
                ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                    FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Red
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Bold)
                    FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1
                End If

                DesignOK(xcount) = 0
                FmwkOK(xcount, n) = 0
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "Posmom2a,"
            End If

            FormworkDesignForm.txtPosMom2a(n).Text = (Int(PosMom2a(xcount, n) * 100.0# + 0.5) / 100.0#)
            ''positive moment cap - update

            If StackdMatPos = 1 And WetConcRes = 0 Then
                ' In this mode the stacked-mat figure written above is replaced by this
                ' plain-capacity value.
                FormworkDesignForm.txtPosMomCap1(n).Text = (Int((MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap * 100.0! + 0.5) / 100.0#)
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtPosMomCap2(n).Text = (Int((MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap * 100.0! + 0.5) / 100.0#)

            End If

            'Wet Concrete Resistance
            'check positive moment between supports 1 and 2
            Quantity = PosMom2b(xcount, n)
            Allowable = (MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap

            If Allowable >= Quantity Then 'OK
                FormworkDesignForm.txtPosMom2b(n).ForeColor = System.Drawing.Color.Black
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom2b(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom2b(n).Font.Size, System.Drawing.FontStyle.Regular)
                FormworkDesignForm.txtPosMom2b(n).Font = fthis1

                'Set positive moment capacity font (if not failed in positive moment check 1)
                If StackdMatPos = 1 And WetConcRes = 0 Then

                    ' Red here can come from the first check or the 2a check for this span, so a
                    ' pass keeps it red.
                    If FormworkDesignForm.txtPosMomCap1(n).ForeColor <> System.Drawing.Color.Red Then
                        FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Black
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Regular)
                        FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1

                    Else
                        FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                        FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1

                    End If
                ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                    ' txtPosMomCap2 is only written by the 2a and 2b checks, so red here means 2a
                    ' failed for this span.
                    If FormworkDesignForm.txtPosMomCap2(n).ForeColor <> System.Drawing.Color.Red Then
                        FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Black
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Regular)
                        FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1
                    Else
                        FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Red
                        Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Bold)
                        FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1
                    End If
                End If

            Else 'Fail
                ''set font to red
                FormworkDesignForm.txtPosMom2b(n).ForeColor = System.Drawing.Color.Red
                Dim fthis1 As New System.Drawing.Font(FormworkDesignForm.txtPosMom2b(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMom2b(n).Font.Size, System.Drawing.FontStyle.Bold)
                FormworkDesignForm.txtPosMom2b(n).Font = fthis1

                'set font to red for positive moment capacity between supports
                If StackdMatPos = 1 And WetConcRes = 0 Then
                    FormworkDesignForm.txtPosMomCap1(n).ForeColor = System.Drawing.Color.Red
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap1(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap1(n).Font.Size, System.Drawing.FontStyle.Bold)
                    FormworkDesignForm.txtPosMomCap1(n).Font = fthisp1
                ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                    FormworkDesignForm.txtPosMomCap2(n).ForeColor = System.Drawing.Color.Red
                    Dim fthisp1 As New System.Drawing.Font(FormworkDesignForm.txtPosMomCap2(n).Font.FontFamily.Name, FormworkDesignForm.txtPosMomCap2(n).Font.Size, System.Drawing.FontStyle.Bold)
                    FormworkDesignForm.txtPosMomCap2(n).Font = fthisp1

                End If

                DesignOK(xcount) = 0
                FmwkOK(xcount, n) = 0
                ' A span can fail here even after passing 2a, since the quantity differs while the
                ' allowable value is the same.
                FmwkFail(xcount, n) = FmwkFail(xcount, n) & "Posmom2b,"
            End If

            FormworkDesignForm.txtPosMom2b(n).Text = (Int(PosMom2b(xcount, n) * 100.0# + 0.5) / 100.0#)
            'positive moment cap - update
            If StackdMatPos = 1 And WetConcRes = 0 Then
                FormworkDesignForm.txtPosMomCap1(n).Text = (Int((MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap * 100.0! + 0.5) / 100.0#)
            ElseIf StackdMatPos = 2 Or WetConcRes = 1 Then
                FormworkDesignForm.txtPosMomCap2(n).Text = (Int((MPosCap * PhiIntEndCont + HPPlusFac * PhiIntEndCont * MPosAcc) * PhiPosCap * 100.0! + 0.5) / 100.0#)
            End If

        Next n
        Exit Sub

BadData:

        ' The phrase is exactly 20 characters long, so the whole message must match. A cancel
        ' leaves quietly with the remaining spans unchecked.
        If VB.Left(Err.Description, 20) = "Cancel was selected." Then Exit Sub

        If Err.Number = 7 Then
            'Memory is insufficient, or too many print regions have been defined, or there are nested objects.
            Dim responsex As Integer
            msg = ("Out of memory. Please wait")
            responsex = MsgBox(msg, MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            ' Resume re-runs the statement that raised the error. The message therefore appears
            ' again each time memory is still short.
            Resume
        End If

        ' For any other error, the remaining spans are not checked and the project is saved before
        ' leaving.
        MsgBox(VB.ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub


End Module
