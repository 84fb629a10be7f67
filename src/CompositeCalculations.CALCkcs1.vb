Partial Module CompositeCalculations
    ''' <summary>
    ''' Takes no arguments and returns nothing: every input and output is module-level state, read
    ''' per span through arrays indexed from 1 to NoofSpans. SupportWidth, NegReoArea and
    ''' NegReoCentre are also read at index i + 1, so they need at least NoofSpans + 1 entries. Any
    ''' run-time error, including an index outside those arrays, jumps to ErrorHandler at the end.
    ''' </summary>
    Public Sub CALCkcs1()
        ' m records that at least one span was adjusted in a reporting branch, and AmReo collects
        ' those span numbers as "1, 3, " for the closing message. i is a Short, so NoofSpans must
        ' stay within the Short range.
        Dim i As Short, AmReo As String = "", m As Boolean = False, Nbsectype2 As Integer
        ' Betca is set and read only in the second top-position pass.
        Dim Betca As Single
        ' Both names are Double here, so a zero AreaTens in the kcs divisions gives an infinite or
        ' NaN quotient instead of raising an error, and ErrorHandler is not reached for that case.
        Dim AsecStrProv, AreaTens As Double
        ' Set only where the area is snapped to the fixed list in the second pass; with a chosen
        ' or per-span mesh it keeps the value from an earlier span, or 0 if none has set it yet.
        Dim ssReqd As Single

        ' Sends every run-time error in the procedure to ErrorHandler, which either exits quietly
        ' or reports the error and saves the project.
        On Error GoTo ErrorHandler

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''''''''''''''''''''''''''''''COMPOSITE DESIGN AS4100/AS3600
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        'This calculates the value of kcs

        If CStr(DesignStandard) = "AS" Then
            ''' This assigns the secondary mesh area from the secondary reo to the slab table
            For i = 1 To NoofSpans
                ' Builds three candidate areas per span from SlabDepth minus 55, one per
                ' crack-control level; any Standard value other than the two tested leaves AsecLt,
                ' AsecMod and AsecStr as they were. Example for SlabDepth 120 under "Amended": the
                ' offset is 65, giving 1750 × 65 / 1000 = 113.75, 3500 × 65 / 1000 = 227.5 and
                ' 6000 × 65 / 1000 = 390.
                If CStr(Standard) = "Amended" Then
                    ''' Amended
                    AsecLt(i) = 1750.0 * (SlabDepth(i) - 55) / 1000
                    AsecMod(i) = 3500.0 * (SlabDepth(i) - 55) / 1000
                    AsecStr(i) = 6000 * (SlabDepth(i) - 55) / 1000
                Else
                    If CStr(Standard) = "Current" Then
                        '' Current
                        AsecLt(i) = 700.0 * (SlabDepth(i) - 55) / 500
                        ' Same depth offset with a divisor of 500. SlabDepth 120 gives 700 × 65 /
                        ' 500 = 91, 1400 × 65 / 500 = 182 and 2500 × 65 / 500 = 325.
                        AsecMod(i) = 1400.0 * (SlabDepth(i) - 55) / 500
                        AsecStr(i) = 2500.0 * (SlabDepth(i) - 55) / 500
                    End If
                End If
            Next i

            ' A non-empty ChosenMeshSize applies one mesh to every span and takes priority over
            ' per-span sizes later on. Each recognised code sets the shared ChosenMeshAreaPrim and
            ' ChosenMeshAreaSec. A code that matches none of the tests leaves both globals with
            ' whatever they held before, and that value then flows into AsecStrProv.
            If ChosenMeshSize <> "" Then
                If ChosenMeshSize = "SL62" Then
                    ChosenMeshAreaPrim = 141
                    ChosenMeshAreaSec = 141
                End If
                If ChosenMeshSize = "SL72" Then
                    ChosenMeshAreaPrim = 179
                    ChosenMeshAreaSec = 179
                End If
                If ChosenMeshSize = "SL82" Then
                    ChosenMeshAreaPrim = 227
                    ChosenMeshAreaSec = 227
                End If
                If ChosenMeshSize = "SL92" Then
                    ChosenMeshAreaPrim = 290
                    ChosenMeshAreaSec = 290
                End If
                If ChosenMeshSize = "SL102" Then
                    ChosenMeshAreaPrim = 354
                    ChosenMeshAreaSec = 354
                End If
                If ChosenMeshSize = "RL718" Then
                    ChosenMeshAreaPrim = 358
                    ChosenMeshAreaSec = 227
                End If
                If ChosenMeshSize = "RL818" Then
                    ChosenMeshAreaPrim = 454
                    ChosenMeshAreaSec = 227
                End If
                If ChosenMeshSize = "RL918" Then
                    ChosenMeshAreaPrim = 581
                    ChosenMeshAreaSec = 227
                End If
                If ChosenMeshSize = "RL1018" Then
                    ChosenMeshAreaPrim = 709
                    ChosenMeshAreaSec = 227
                End If
                If ChosenMeshSize = "RL1118" Then
                    ChosenMeshAreaPrim = 899
                    ChosenMeshAreaSec = 227
                End If
                If ChosenMeshSize = "RL1218" Then
                    ChosenMeshAreaPrim = 1112
                    ChosenMeshAreaSec = 227
                End If
                If ChosenMeshSize = "2 of RL1218" Then
                    ChosenMeshAreaPrim = 2224
                    ChosenMeshAreaSec = 454
                End If
                If ChosenMeshSize = "ARCN102" Then
                    ChosenMeshAreaPrim = 410
                    ChosenMeshAreaSec = 410
                End If
                If ChosenMeshSize = "ARCN101.5" Then
                    ChosenMeshAreaPrim = 545
                    ChosenMeshAreaSec = 545
                End If
                If ChosenMeshSize = "ARCN101" Then
                    ChosenMeshAreaPrim = 820
                    ChosenMeshAreaSec = 820
                End If
                If ChosenMeshSize = "2 of ARCN101" Then
                    ChosenMeshAreaPrim = 1640
                    ChosenMeshAreaSec = 1640
                End If
                If ChosenMeshSize = "3 of ARCN101" Then
                    ChosenMeshAreaPrim = 2460
                    ChosenMeshAreaSec = 2460
                End If
                ' Only the secondary area feeds the kcs ratio; ChosenMeshAreaPrim is not read
                ' anywhere in this procedure.
                AsecStrProv = ChosenMeshAreaSec
            End If

            ' In the top position each span gets its own AsecStrProv. The support widths at both
            ' ends then choose between a midspan-moment calculation and a single-support
            ' calculation.
            If CStr(CrackControlReoPos) = "Top" Then
                For i = 1 To NoofSpans

                    ' Resets AsecStrProv at the start of every span, because the kcs steps below
                    ' add to it or replace it. With a chosen mesh neither of the following
                    ' branches runs, so this value stands.
                    If ChosenMeshSize <> "" Then
                        AsecStrProv = ChosenMeshAreaSec
                    End If
                    ' With no mesh chosen at all, the area comes from the depth-based candidate
                    ' for the CrackControl level. If CrackControl matches none of the three
                    ' strings, AsecStrProv keeps whatever it held from the previous span.
                    If ChosenMeshSize = "" And SpanMeshSize(i) = "" Then
                        If CStr(CrackControl) = "Minor" Then
                            AsecStrProv = AsecLt(i)
                        End If
                        If CStr(CrackControl) = "Moderate" Then
                            AsecStrProv = AsecMod(i)
                        End If
                        If CStr(CrackControl) = "Strong" Then
                            AsecStrProv = AsecStr(i)
                        End If
                        ' Under "Amended" with the "Unrestrained" method, the lowest candidate is
                        ' used whatever CrackControl says.
                        If (Standard = "Amended") And (CStr(CompDesMtd)) = "Unrestrained" Then
                            AsecStrProv = AsecLt(i)
                        End If

                        ' Snaps the computed area onto a fixed set of values by descending
                        ' thresholds. For example, 227.5 is above 227 but not above 290, so it
                        ' becomes 290, while 113.75 falls to the last case and becomes 141. The
                        ' "Normal" ladder below uses its own three values, and any other
                        ' DuctileMesh string leaves the area unsnapped.
                        If CStr(DuctileMesh) = "Low" Or CStr(DuctileMesh) = "" Then
                            If AsecStrProv > 354 Then
                                AsecStrProv = 227
                            ElseIf AsecStrProv > 290 Then
                                AsecStrProv = 354
                            ElseIf AsecStrProv > 227 Then
                                AsecStrProv = 290
                            ElseIf AsecStrProv > 179 Then
                                AsecStrProv = 227
                            ElseIf AsecStrProv > 141 Then
                                AsecStrProv = 179
                            Else : AsecStrProv = 141
                            End If
                        Else
                            If CStr(DuctileMesh) = "Normal" Then
                                If AsecStrProv > 820 Then
                                    AsecStrProv = 546
                                ElseIf AsecStrProv > 273 Then
                                    AsecStrProv = 273
                                Else
                                    AsecStrProv = 410
                                End If
                            End If
                        End If
                    Else : If ChosenMeshSize = "" And SpanMeshSize(i) <> "" Then
                            ' The per-span mesh is used only when no global mesh is chosen and
                            ' shares the same code table. It also overwrites the shared
                            ' ChosenMeshAreaPrim and ChosenMeshAreaSec, so after the loop those
                            ' globals hold the areas of the last span whose code matched. An
                            ' unrecognised code leaves the area from the previously matched span
                            ' or global lookup.
                            If CStr(SpanMeshSize(i)) = "SL62" Then
                                ChosenMeshAreaPrim = 141
                                ChosenMeshAreaSec = 141
                            End If
                            If CStr(SpanMeshSize(i)) = "SL72" Then
                                ChosenMeshAreaPrim = 179
                                ChosenMeshAreaSec = 179
                            End If
                            If CStr(SpanMeshSize(i)) = "SL82" Then
                                ChosenMeshAreaPrim = 227
                                ChosenMeshAreaSec = 227
                            End If
                            If CStr(SpanMeshSize(i)) = "SL92" Then
                                ChosenMeshAreaPrim = 290
                                ChosenMeshAreaSec = 290
                            End If
                            If CStr(SpanMeshSize(i)) = "SL102" Then
                                ChosenMeshAreaPrim = 354
                                ChosenMeshAreaSec = 354
                            End If
                            If CStr(SpanMeshSize(i)) = "RL718" Then
                                ChosenMeshAreaPrim = 358
                                ChosenMeshAreaSec = 227
                            End If
                            If CStr(SpanMeshSize(i)) = "RL818" Then
                                ChosenMeshAreaPrim = 454
                                ChosenMeshAreaSec = 227
                            End If
                            If CStr(SpanMeshSize(i)) = "RL918" Then
                                ChosenMeshAreaPrim = 581
                                ChosenMeshAreaSec = 227
                            End If
                            If CStr(SpanMeshSize(i)) = "RL1018" Then
                                ChosenMeshAreaPrim = 709
                                ChosenMeshAreaSec = 227
                            End If
                            If CStr(SpanMeshSize(i)) = "RL1118" Then
                                ChosenMeshAreaPrim = 899
                                ChosenMeshAreaSec = 227
                            End If
                            If CStr(SpanMeshSize(i)) = "RL1218" Then
                                ChosenMeshAreaPrim = 1112
                                ChosenMeshAreaSec = 227
                            End If
                            If CStr(SpanMeshSize(i)) = "2 of RL1218" Then
                                ChosenMeshAreaPrim = 2224
                                ChosenMeshAreaSec = 454
                            End If
                            If CStr(SpanMeshSize(i)) = "ARCN102" Then
                                ChosenMeshAreaPrim = 410
                                ChosenMeshAreaSec = 410
                            End If
                            If CStr(SpanMeshSize(i)) = "ARCN101.5" Then
                                ChosenMeshAreaPrim = 545
                                ChosenMeshAreaSec = 545
                            End If
                            If CStr(SpanMeshSize(i)) = "ARCN101" Then
                                ChosenMeshAreaPrim = 820
                                ChosenMeshAreaSec = 820
                            End If
                            If CStr(SpanMeshSize(i)) = "2 of ARCN101" Then
                                ChosenMeshAreaPrim = 1640
                                ChosenMeshAreaSec = 1640
                            End If
                            If CStr(SpanMeshSize(i)) = "3 of ARCN101" Then
                                ChosenMeshAreaPrim = 2460
                                ChosenMeshAreaSec = 2460
                            End If
                            AsecStrProv = ChosenMeshAreaSec

                        End If
                    End If

                    ' When both ends have a positive SupportWidth, the sign of MidspanMomkcs picks
                    ' which reinforcement counts on each side of the ratio. When either end has
                    ' zero width, the single-support calculation further down is used instead.
                    If (SupportWidth(i) > 0 And SupportWidth(i + 1) > 0) Then
                        If (MidspanMomkcs(i) >= 0) Then
                            ' For a positive or zero midspan moment, the mesh plus TopDefReoArea
                            ' forms the numerator, and 1620 × BMT (plus any qualifying PosReoArea)
                            ' forms the denominator. Example: mesh 227, no top reinforcement, BMT
                            ' 0.75 and no qualifying PosReoArea give 2 - 1.2 × 227 / 1215 ≈ 1.776.
                            AsecStrProv = AsecStrProv + TopDefReoArea(i)
                            AreaTens = 1620 * BMT
                            If (PosReoArea(i) > 0) Then
                                ' PosReoArea counts only when both PosReoEffLHS and PosReoEffRHS
                                ' are no more than half of SpanLength; for a span of 6000 each
                                ' must be at most 3000.
                                If (PosReoEffLHS(i) <= SpanLength(i) / 2 And PosReoEffRHS(i) <= SpanLength(i) / 2) Then
                                    AreaTens = AreaTens + PosReoArea(i)
                                End If
                            End If

                            ' On a first calculation, the stored kcs is replaced only when the new
                            ' value differs from it by more than 0.001 either way, or when
                            ' CrackControlReoChanged or NegReoCentreChanged is 1. The 0.8 floor is
                            ' applied to the stored value in either case.
                            If kcsChanged = 0 Then ' (There is no reo in the 1st bay and therefore it has no impact.)
                                ' The test subtracts the stored kcs from the freshly computed
                                ' value. A stored 1.7755 against a computed 1.7758 differs by
                                ' 0.0003, so it is kept unless a change flag is set.
                                If 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) > 0.001 Or 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                    kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens
                                End If
                                ' The floor is reached when AsecStrProv is larger than AreaTens,
                                ' since the subtracted term then exceeds 1.2. For example, 1500
                                ' over 1215 gives 2 - 1.48 = 0.52, which is stored as 0.8.
                                If kcs(i) < 0.8 Then
                                    kcs(i) = 0.8
                                End If
                            Else
                                ' On a recalculation (kcsChanged not 0), a span is recomputed and
                                ' reported if its stored kcs is out of date, below 0.8, or below 2
                                ' under a negative midspan moment. Spans already matching within
                                ' 0.001 are left alone and not reported.
                                If 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) > 0.001 Or 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) < -0.001 Or kcs(i) < 0.8 Or (MidspanMomkcs(i) < 0 And kcs(i) < 2) Then
                                    ' With more than one span and NegReoCentre(2) above 0, the
                                    ' span is neither recomputed nor reported here. The second
                                    ' pass further down runs under that same condition and does
                                    ' its own reporting for spans supported at both ends, so a
                                    ' span is not listed by both passes.
                                    If NoofSpans > 1 And NegReoCentre(2) > 0 Then
                                        'block this message when doing the negative reo a second time.
                                    Else
                                        ' Sets the message flag and appends the span number with a
                                        ' trailing ", ", which the end of the procedure trims.
                                        m = True
                                        AmReo = AmReo & i & ", "
                                        If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Then
                                            kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'This always results in a zero change in kcs because the value of kcs was determined at the previous negative reo amount (and was stored in kcslater). This line makes some sense although not much.
                                        End If
                                        If kcs(i) < 0.8 Then
                                            kcs(i) = 0.8
                                        End If
                                        ' kcsChanged returns to 0 only if the last span reaches
                                        ' this branch; if the last span already matches,
                                        ' kcsChanged keeps its value for the next call.
                                        If i = NoofSpans Then
                                            kcsChanged = 0
                                        End If
                                    End If
                                End If
                            End If

                        Else
                            ' A negative midspan moment swaps the roles. The denominator becomes
                            ' the mesh plus TopDefReoArea plus AstNegMidspan, and the numerator
                            ' becomes 1620 × BMT plus any qualifying PosReoArea. Example: mesh
                            ' 227, TopDefReoArea 0, AstNegMidspan 400 and BMT 0.75 give 2 - 1.2 ×
                            ' 1215 / 627 ≈ -0.325, floored to 0.8.
                            If (MidspanMomkcs(i) < 0) Then

                                ' AreaTens must be computed first, because it needs the mesh value
                                ' still held in AsecStrProv, which the next line overwrites.
                                AreaTens = AsecStrProv + TopDefReoArea(i) + AstNegMidspan(i)
                                AsecStrProv = 1620 * BMT
                                If (PosReoArea(i) > 0) Then
                                    If (PosReoEffLHS(i) <= SpanLength(i) / 2 And PosReoEffRHS(i) <= SpanLength(i) / 2) Then
                                        AsecStrProv = AsecStrProv + PosReoArea(i)
                                    End If
                                End If

                                If kcsChanged = 0 Then  ' (Always true because on the first run through -ve reo hasn't been considered)
                                    If 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) > 0.001 Or 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                        kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens
                                    End If
                                    If kcs(i) < 0.8 Then
                                        kcs(i) = 0.8
                                    End If
                                Else
                                    ' Same reporting rules as the positive-moment case, without
                                    ' the test for a value below 2 under a negative moment.
                                    If 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) > 0.001 Or 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) < -0.001 Or kcs(i) < 0.8 Then
                                        If NoofSpans > 1 And NegReoCentre(2) > 0 Then
                                            'block this message when doing the negative reo a second time.
                                        Else
                                            m = True
                                            AmReo = AmReo & i & ", "

                                            If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Then
                                                kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'This always results in a zero change in kcs because the value of kcs was determined at the previous negative reo amount (and was stored in kcslater). This line makes some sense although not much.
                                            End If
                                            If kcs(i) < 0.8 Then
                                                kcs(i) = 0.8
                                            End If
                                            If i = NoofSpans Then
                                                kcsChanged = 0
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If


                    Else
                        ' In the single-support case (either end width 0), the denominator is the
                        ' mesh plus NegReoArea, taken at support 2 for the first span and at
                        ' support i for later spans. The numerator is 1620 × BMT alone. Example:
                        ' mesh 227, NegReoArea 800 and BMT 0.75 give 2 - 1.2 × 1215 / 1027 ≈
                        ' 0.580, floored to 0.8.
                        If i = 1 Then
                            AreaTens = AsecStrProv + NegReoArea(i + 1)
                        Else
                            AreaTens = AsecStrProv + NegReoArea(i)
                        End If
                        If ((i = 1 And NegReoArea(2) = 0) Or (i = NoofSpans And NegReoArea(i) = 0)) Then
                            If i = 1 Then
                                AreaTens = AsecStrProv + NegReoArea(i + 1)
                            Else
                                AreaTens = AsecStrProv + NegReoArea(i)
                            End If
                        End If
                        ' Assigned only after AreaTens, because AreaTens uses the mesh value held
                        ' in AsecStrProv.
                        AsecStrProv = 1620 * BMT
                        If kcsChanged = 0 Then ''(It is necessary to keep the NegReoChanged because when the user uses the composite form to adjust kcs the beams need to be recalculated.)
                            If 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) > 0.001 Or 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens
                            End If
                            If kcs(i) < 0.8 Then
                                kcs(i) = 0.8
                            End If
                        Else
                            ' Same recompute-and-report rules as the positive-moment branch,
                            ' without the negative-moment test.
                            If 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) > 0.001 Or 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) < -0.001 Or kcs(i) < 0.8 Then
                                If NoofSpans > 1 And NegReoCentre(2) > 0 Then
                                    'block this message when doing the negative reo a second time.
                                Else
                                    m = True
                                    AmReo = AmReo & i & ", "
                                    If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Then
                                        kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens 'This always results in a zero change in kcs because the value of kcs was determined at the previous negative reo amount (and was stored in kcslater). This line makes some sense although not much.
                                    End If
                                    If kcs(i) < 0.8 Then
                                        kcs(i) = 0.8
                                    End If
                                    If i = NoofSpans Then
                                        kcsChanged = 0
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next i

            Else
                ' In the bottom position, the per-span area is chosen the same way as for the top.
                ' None of the kcs updates in this branch set m, so no span from it appears in the
                ' closing message.
                If CStr(CrackControlReoPos) = "Bottom" Then

                    ' Copies the secondary area once, before the loop, into the Integer
                    ' Nbsectype2; VB rounds any fractional value on that conversion.
                    If ChosenMeshSize <> "" Then
                        Nbsectype2 = ChosenMeshAreaSec
                    End If

                    For i = 1 To NoofSpans

                        ' Restores the area each span, since the branches below add 1620 × BMT to
                        ' AsecStrProv.
                        If ChosenMeshSize <> "" Then
                            AsecStrProv = Nbsectype2
                        End If

                        If ChosenMeshSize = "" And SpanMeshSize(i) = "" Then

                            If CStr(CrackControl) = "Minor" Then
                                AsecStrProv = AsecLt(i)
                            End If
                            If CStr(CrackControl) = "Moderate" Then
                                AsecStrProv = AsecMod(i)
                            End If
                            If CStr(CrackControl) = "Strong" Then
                                AsecStrProv = AsecStr(i)
                            End If
                            If (Standard = "Amended") And (CStr(CompDesMtd)) = "Unrestrained" Then
                                AsecStrProv = AsecLt(i)
                            End If
                            If CStr(DuctileMesh) = "Low" Or CStr(DuctileMesh) = "" Then
                                If AsecStrProv > 354 Then
                                    AsecStrProv = 227
                                ElseIf AsecStrProv > 290 Then
                                    AsecStrProv = 354
                                ElseIf AsecStrProv > 227 Then
                                    AsecStrProv = 290
                                ElseIf AsecStrProv > 179 Then
                                    AsecStrProv = 227
                                ElseIf AsecStrProv > 141 Then
                                    AsecStrProv = 179
                                Else : AsecStrProv = 141
                                End If
                            Else
                                If CStr(DuctileMesh) = "Normal" Then
                                    If AsecStrProv > 820 Then
                                        AsecStrProv = 546
                                    ElseIf AsecStrProv > 273 Then
                                        AsecStrProv = 273
                                    Else
                                        AsecStrProv = 410
                                    End If
                                End If
                            End If
                        Else : If ChosenMeshSize = "" And SpanMeshSize(i) <> "" Then
                                If CStr(SpanMeshSize(i)) = "SL62" Then
                                    ChosenMeshAreaPrim = 141
                                    ChosenMeshAreaSec = 141
                                End If
                                If CStr(SpanMeshSize(i)) = "SL72" Then
                                    ChosenMeshAreaPrim = 179
                                    ChosenMeshAreaSec = 179
                                End If
                                If CStr(SpanMeshSize(i)) = "SL82" Then
                                    ChosenMeshAreaPrim = 227
                                    ChosenMeshAreaSec = 227
                                End If
                                If CStr(SpanMeshSize(i)) = "SL92" Then
                                    ChosenMeshAreaPrim = 290
                                    ChosenMeshAreaSec = 290
                                End If
                                If CStr(SpanMeshSize(i)) = "SL102" Then
                                    ChosenMeshAreaPrim = 354
                                    ChosenMeshAreaSec = 354
                                End If
                                If CStr(SpanMeshSize(i)) = "RL718" Then
                                    ChosenMeshAreaPrim = 358
                                    ChosenMeshAreaSec = 227
                                End If
                                If CStr(SpanMeshSize(i)) = "RL818" Then
                                    ChosenMeshAreaPrim = 454
                                    ChosenMeshAreaSec = 227
                                End If
                                If CStr(SpanMeshSize(i)) = "RL918" Then
                                    ChosenMeshAreaPrim = 581
                                    ChosenMeshAreaSec = 227
                                End If
                                If CStr(SpanMeshSize(i)) = "RL1018" Then
                                    ChosenMeshAreaPrim = 709
                                    ChosenMeshAreaSec = 227
                                End If
                                If CStr(SpanMeshSize(i)) = "RL1118" Then
                                    ChosenMeshAreaPrim = 899
                                    ChosenMeshAreaSec = 227
                                End If
                                If CStr(SpanMeshSize(i)) = "RL1218" Then
                                    ChosenMeshAreaPrim = 1112
                                    ChosenMeshAreaSec = 227
                                End If
                                If CStr(SpanMeshSize(i)) = "2 of RL1218" Then
                                    ChosenMeshAreaPrim = 2224
                                    ChosenMeshAreaSec = 454
                                End If
                                If CStr(SpanMeshSize(i)) = "ARCN102" Then
                                    ChosenMeshAreaPrim = 410
                                    ChosenMeshAreaSec = 410
                                End If
                                If CStr(SpanMeshSize(i)) = "ARCN101.5" Then
                                    ChosenMeshAreaPrim = 545
                                    ChosenMeshAreaSec = 545
                                End If
                                If CStr(SpanMeshSize(i)) = "ARCN101" Then
                                    ChosenMeshAreaPrim = 820
                                    ChosenMeshAreaSec = 820
                                End If
                                If CStr(SpanMeshSize(i)) = "2 of ARCN101" Then
                                    ChosenMeshAreaPrim = 1640
                                    ChosenMeshAreaSec = 1640
                                End If
                                If CStr(SpanMeshSize(i)) = "3 of ARCN101" Then
                                    ChosenMeshAreaPrim = 2460
                                    ChosenMeshAreaSec = 2460
                                End If
                                AsecStrProv = ChosenMeshAreaSec
                            End If
                        End If
                        ' With zero width at the left support and negative reinforcement at the
                        ' right support, that reinforcement alone is the denominator, and the mesh
                        ' plus 1620 × BMT is the numerator. Example: NegReoArea 1500, mesh 227 and
                        ' BMT 0.75 give 2 - 1.2 × 1442 / 1500 ≈ 0.846.
                        If (SupportWidth(i) = 0) Then   ' Checks whether there is a concrete support
                            If (NegReoArea(i + 1) > 0) Then
                                AreaTens = NegReoArea(i + 1)
                                AsecStrProv = AsecStrProv + 1620 * BMT 'ADD IN  the remainder of the shape
                                If kcsChanged = 0 Then ''(It is necessary to keep the NegReoChanged because when the user uses the composite form to adjust kcs the beams need to be recalculated.)
                                    If 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) > 0.001 Or 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                        kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'kcs calculation
                                    End If
                                    If kcs(i) < 0.8 Then
                                        kcs(i) = 0.8
                                    End If
                                Else
                                    ' On a recalculation, the value is written whenever it differs
                                    ' at all, with no 0.001 tolerance and no reporting.
                                    If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Then
                                        kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'kcs calculation
                                    End If
                                    If kcs(i) < 0.8 Then
                                        kcs(i) = 0.8
                                    End If
                                    If i = NoofSpans Then
                                        kcsChanged = 0
                                    End If
                                End If

                            Else
                                ' Without negative reinforcement at the right support,
                                ' AstnegRHS(i) becomes the denominator, and kcs is touched only
                                ' when kcsChanged is exactly 1. With kcsChanged 0, the stored
                                ' value and its floor are left as they were.
                                AreaTens = AstnegRHS(i) '''''''UNSURE HERE AS TO WHETHER EXTERNAL OR INTERNAL POS REO SHOULD BE COUNTED AS CONTRIBUTING.
                                AsecStrProv = AsecStrProv + 1620 * BMT 'ADD IN  the remainder of the shape
                                If kcsChanged = 1 Then ''(It is necessary to keep the NegReoChanged because when the user uses the composite form to adjust kcs the beams need to be recalculated.)
                                    If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Then
                                        kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'kcs calculation
                                    End If
                                    If kcs(i) < 0.8 Then
                                        kcs(i) = 0.8
                                    End If
                                    If i = NoofSpans Then
                                        kcsChanged = 0
                                    End If
                                End If
                            End If
                        Else
                            ' Mirror case for zero width at the right support: it uses
                            ' NegReoArea(i) at the left support, or AstnegLHS(i) when that is 0.
                            If (SupportWidth(i + 1) = 0) Then  ' Checks whether there is a concrete support
                                If (NegReoArea(i) > 0) Then
                                    AreaTens = NegReoArea(i)
                                    AsecStrProv = AsecStrProv + 1620 * BMT 'ADD IN  the remainder of the shape
                                    If kcsChanged = 0 Then ''(It is necessary to keep the NegReoChanged because when the user uses the composite form to adjust kcs the beams need to be recalculated.)
                                        ' Unlike the first-calculation tests elsewhere, this
                                        ' compares exactly rather than within 0.001, so any
                                        ' difference rewrites kcs.
                                        If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                            kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'kcs calculation
                                        End If
                                        If kcs(i) < 0.8 Then
                                            kcs(i) = 0.8
                                        End If
                                    Else

                                        If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Then
                                            kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'kcs calculation
                                        End If
                                        If kcs(i) < 0.8 Then
                                            kcs(i) = 0.8
                                        End If
                                        If i = NoofSpans Then
                                            kcsChanged = 0
                                        End If

                                    End If

                                Else
                                    ' In this sub-case kcs is recomputed regardless of kcsChanged,
                                    ' and kcsChanged is reset to 0 when this is the last span.
                                    AreaTens = AstnegLHS(i) '''''''UNSURE HERE AS TO WHETHER EXTERNAL OR INTERNAL POS REO SHOULD BE COUNTED AS CONTRIBUTING.
                                    AsecStrProv = AsecStrProv + 1620 * BMT 'ADD IN  the remainder of the shape
                                    If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Then
                                        kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'kcs calculation
                                    End If
                                    If kcs(i) < 0.8 Then
                                        kcs(i) = 0.8
                                    End If
                                    If i = NoofSpans Then
                                        kcsChanged = 0
                                    End If
                                End If
                            Else
                                ' With both supports present and a non-negative midspan moment,
                                ' the denominator is the mesh plus 1620 × BMT plus any qualifying
                                ' PosReoArea, and the numerator is TopDefReoArea alone. With no
                                ' top reinforcement the ratio is therefore 0 and kcs is 2.
                                If MidspanMomkcs(i) >= 0 Then
                                    AreaTens = AsecStrProv + 1620 * BMT 'ADD IN  the remainder of the shape
                                    If (PosReoArea(i) > 0) Then
                                        If (PosReoEffLHS(i) <= SpanLength(i) / 2 And PosReoEffRHS(i) <= SpanLength(i) / 2) Then
                                            AreaTens = AreaTens + PosReoArea(i)
                                        End If
                                    End If
                                    '''''''' THE FOLLOWING ASSUMPTION ALWAYS ASSUMES THAT THERE IS MORE REO IN THE BOTTOM THAN THE TOP.  This is conservative.
                                    AsecStrProv = TopDefReoArea(i) 'Total reo chosen for the beam
                                Else
                                    ' With a negative midspan moment, TopDefReoArea plus
                                    ' AstNegMidspan form the denominator, and the mesh plus 1620 ×
                                    ' BMT plus any qualifying PosReoArea form the numerator.
                                    AreaTens = TopDefReoArea(i) + AstNegMidspan(i) 'ADD IN  the remainder of the shape
                                    AsecStrProv = AsecStrProv + 1620 * BMT
                                    If (PosReoArea(i) > 0) Then
                                        If (PosReoEffLHS(i) <= SpanLength(i) / 2 And PosReoEffRHS(i) <= SpanLength(i) / 2) Then
                                            AsecStrProv = AsecStrProv + PosReoArea(i)
                                        End If
                                    End If
                                End If
                                ' Written here whenever it differs, regardless of kcsChanged.
                                If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Then
                                    kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'kcs calculation
                                End If
                                If kcs(i) < 0.8 Then
                                    kcs(i) = 0.8
                                End If
                                If i = NoofSpans Then
                                    kcsChanged = 0
                                End If

                            End If
                        End If


                    Next i
                End If
            End If
            ' The second top-position pass runs only with more than one span, a positive
            ' NegReoCentre(2), and positive density and strength for the first and last spans;
            ' intermediate spans are not checked. It revisits only spans supported at both ends,
            ' so single-support spans keep their first-pass kcs.
            If NoofSpans > 1 And CStr(CrackControlReoPos) = "Top" Then
                If NegReoCentre(2) > 0 And ConcDens(1) > 0 And ConcDens(NoofSpans) > 0 And ConcStrength(1) > 0 And ConcStrength(NoofSpans) > 0 Then
                    For i = 1 To NoofSpans
                        ' ESlab takes a fixed value for strengths of exactly 25, 32 or 40.
                        ' Otherwise it is density to the power 1.5 times a root of strength, in a
                        ' different form for each strength range. Example: strength 30 and density
                        ' 2400 give 0.043 × 2400^1.5 × √33 ≈ 0.043 × 117,576 × 5.745 ≈ 29,043.
                        If ConcStrength(i) = 25 Then
                            ESlab(i) = 26700
                        ElseIf ConcStrength(i) = 32 Then
                            ESlab(i) = 30100
                        ElseIf ConcStrength(i) = 40 Then
                            ESlab(i) = 32800
                        Else
                            If ConcStrength(i) < 25 And ConcStrength(i) >= 20 Then
                                ESlab(i) = 0.043 * (ConcDens(i)) ^ 1.5 * Math.Sqrt(ConcStrength(i) + 2)
                            ElseIf ConcStrength(i) >= 25 And ConcStrength(i) <= 37 Then
                                ESlab(i) = 0.043 * (ConcDens(i)) ^ 1.5 * Math.Sqrt(ConcStrength(i) + 3)
                            ElseIf ConcStrength(i) > 37 Then
                                ESlab(i) = (ConcDens(i)) ^ 1.5 * (0.024 * Math.Sqrt(ConcStrength(i) + 3) + 0.12)
                            ElseIf ConcStrength(i) < 20 Then
                                ESlab(i) = 0.043 * (ConcDens(i)) ^ 1.5 * Math.Sqrt(ConcStrength(i))
                            End If
                        End If
                        ' With ESlab 30100 for strength 32, Betca is 200000 / 30100 ≈ 6.645.
                        Betca = 200000 / ESlab(i)
                        If (SupportWidth(i) > 0 And SupportWidth(i + 1) > 0) Then 'if statement to choose 2 separate methods for determining kcs
                            If ChosenMeshSize <> "" Then
                                AsecStrProv = ChosenMeshAreaSec
                            End If
                            If ChosenMeshSize = "" And SpanMeshSize(i) = "" Then
                                If CStr(CrackControl) = "Minor" Then
                                    AsecStrProv = AsecLt(i)
                                End If
                                If CStr(CrackControl) = "Moderate" Then
                                    AsecStrProv = AsecMod(i)
                                End If
                                If CStr(CrackControl) = "Strong" Then
                                    AsecStrProv = AsecStr(i)
                                End If
                                If (Standard = "Amended") And (CStr(CompDesMtd)) = "Unrestrained" Then
                                    AsecStrProv = AsecLt(i)
                                End If

                                ' Same snapping as in the first pass, except that each step also
                                ' sets ssReqd, which is added to NegCent1 in the depth check
                                ' below.
                                If CStr(DuctileMesh) = "Low" Or CStr(DuctileMesh) = "" Then
                                    If AsecStrProv > 354 Then
                                        AsecStrProv = 227
                                        ssReqd = 3.8
                                    ElseIf AsecStrProv > 290 Then
                                        AsecStrProv = 354
                                        ssReqd = 4.75
                                    ElseIf AsecStrProv > 227 Then
                                        AsecStrProv = 290
                                        ssReqd = 4.3
                                    ElseIf AsecStrProv > 179 Then
                                        AsecStrProv = 227
                                        ssReqd = 3.8
                                    ElseIf AsecStrProv > 141 Then
                                        AsecStrProv = 179
                                        ssReqd = 3.375
                                    Else : AsecStrProv = 141
                                        ssReqd = 3
                                    End If
                                Else
                                    If CStr(DuctileMesh) = "Normal" Then
                                        If AsecStrProv > 820 Then
                                            AsecStrProv = 546
                                            ssReqd = 5.1
                                        ElseIf AsecStrProv > 273 Then
                                            AsecStrProv = 273
                                            ssReqd = 5.1
                                        Else
                                            AsecStrProv = 410
                                            ssReqd = 5.1
                                        End If
                                    End If
                                End If
                            Else : If ChosenMeshSize = "" And SpanMeshSize(i) <> "" Then
                                    If CStr(SpanMeshSize(i)) = "SL62" Then
                                        ChosenMeshAreaPrim = 141
                                        ChosenMeshAreaSec = 141
                                    End If
                                    If CStr(SpanMeshSize(i)) = "SL72" Then
                                        ChosenMeshAreaPrim = 179
                                        ChosenMeshAreaSec = 179
                                    End If
                                    If CStr(SpanMeshSize(i)) = "SL82" Then
                                        ChosenMeshAreaPrim = 227
                                        ChosenMeshAreaSec = 227
                                    End If
                                    If CStr(SpanMeshSize(i)) = "SL92" Then
                                        ChosenMeshAreaPrim = 290
                                        ChosenMeshAreaSec = 290
                                    End If
                                    If CStr(SpanMeshSize(i)) = "SL102" Then
                                        ChosenMeshAreaPrim = 354
                                        ChosenMeshAreaSec = 354
                                    End If
                                    If CStr(SpanMeshSize(i)) = "RL718" Then
                                        ChosenMeshAreaPrim = 358
                                        ChosenMeshAreaSec = 227
                                    End If
                                    If CStr(SpanMeshSize(i)) = "RL818" Then
                                        ChosenMeshAreaPrim = 454
                                        ChosenMeshAreaSec = 227
                                    End If
                                    If CStr(SpanMeshSize(i)) = "RL918" Then
                                        ChosenMeshAreaPrim = 581
                                        ChosenMeshAreaSec = 227
                                    End If
                                    If CStr(SpanMeshSize(i)) = "RL1018" Then
                                        ChosenMeshAreaPrim = 709
                                        ChosenMeshAreaSec = 227
                                    End If
                                    If CStr(SpanMeshSize(i)) = "RL1118" Then
                                        ChosenMeshAreaPrim = 899
                                        ChosenMeshAreaSec = 227
                                    End If
                                    If CStr(SpanMeshSize(i)) = "RL1218" Then
                                        ChosenMeshAreaPrim = 1112
                                        ChosenMeshAreaSec = 227
                                    End If
                                    If CStr(SpanMeshSize(i)) = "2 of RL1218" Then
                                        ChosenMeshAreaPrim = 2224
                                        ChosenMeshAreaSec = 454
                                    End If
                                    If CStr(SpanMeshSize(i)) = "ARCN102" Then
                                        ChosenMeshAreaPrim = 410
                                        ChosenMeshAreaSec = 410
                                    End If
                                    If CStr(SpanMeshSize(i)) = "ARCN101.5" Then
                                        ChosenMeshAreaPrim = 545
                                        ChosenMeshAreaSec = 545
                                    End If
                                    If CStr(SpanMeshSize(i)) = "ARCN101" Then
                                        ChosenMeshAreaPrim = 820
                                        ChosenMeshAreaSec = 820
                                    End If
                                    If CStr(SpanMeshSize(i)) = "2 of ARCN101" Then
                                        ChosenMeshAreaPrim = 1640
                                        ChosenMeshAreaSec = 1640
                                    End If
                                    If CStr(SpanMeshSize(i)) = "3 of ARCN101" Then
                                        ChosenMeshAreaPrim = 2460
                                        ChosenMeshAreaSec = 2460
                                    End If
                                    AsecStrProv = ChosenMeshAreaSec

                                End If
                            End If


                            ' Restarts from the mesh value each span, then forms numerator and
                            ' denominator as in the first pass's positive-moment case, whatever
                            ' the sign of MidspanMomkcs. A negative moment is handled afterwards
                            ' by forcing kcs to 2.
                            AsecStrProv = AsecStrProv + TopDefReoArea(i)
                            AreaTens = 1620 * BMT
                            If (PosReoArea(i) > 0) Then
                                If (PosReoEffLHS(i) <= SpanLength(i) / 2 And PosReoEffRHS(i) <= SpanLength(i) / 2) Then
                                    AreaTens = AreaTens + PosReoArea(i)
                                End If
                            End If
                            ' BMT must equal one of these four values for Dreqcalc to be set for
                            ' the current span. A VB local declared inside a loop without an
                            ' initializer keeps its value between iterations, so otherwise
                            ' Dreqcalc holds the previous span's value, or 0. Example: SlabDepth
                            ' 120 with BMT 0.75 gives 104.71.
                            Dim Dreqcalc As Single
                            If BMT = 0.6 Then
                                Dreqcalc = SlabDepth(i) - 15.2
                            End If
                            If BMT = 0.75 Then
                                Dreqcalc = SlabDepth(i) - 15.29
                            End If
                            If BMT = 0.9 Then
                                Dreqcalc = SlabDepth(i) - 15.36
                            End If
                            If BMT = 1 Then
                                Dreqcalc = SlabDepth(i) - 15.41
                            End If

                            ' NegCent1 becomes the larger of NegReoCentre at the span's two
                            ' supports.
                            Dim NegCent1 As Single
                            NegCent1 = NegReoCentre(i)
                            If (NegReoCentre(i + 1) > NegReoCentre(i)) Then
                                NegCent1 = NegReoCentre(i + 1)
                            End If

                            ' Both areas are divided by 1000 and by Dreqcalc to form ratios.
                            ' Centre is the positive root of a quadratic in Centre / Dreqcalc,
                            ' scaled back by Dreqcalc. Example: AreaTens 1215, AsecStrProv 290,
                            ' Dreqcalc 104.71, Betca 6.645 and NegCent1 40 give kcrebc ≈ 0.01160,
                            ' kcrebs ≈ 0.00277 and Centre ≈ 34.1.
                            Dim kcrebc As Single, kcrebs As Single, Centre As Single
                            kcrebc = AreaTens / 1000 / Dreqcalc
                            kcrebs = AsecStrProv / 1000 / Dreqcalc
                            Centre = (-(Betca * kcrebc + (Betca - 1) * kcrebs) + Math.Sqrt((Betca * kcrebc + (Betca - 1) * kcrebs) ^ 2 + 2 * (Betca * kcrebc + (Betca - 1) * kcrebs * (NegCent1) / Dreqcalc))) * Dreqcalc

                            ' When Centre is below NegCent1 plus ssReqd, the mesh is dropped from
                            ' the numerator, so kcs becomes 2 - 0 = 2. In the example, 34.1 is
                            ' below 40 + 4.3 = 44.3 (ssReqd for a snapped 290), so kcs is 2.
                            If Centre < NegCent1 + ssReqd Then
                                AsecStrProv = 0
                            End If

                            ' Same update rule as the first pass, followed by the negative-moment
                            ' override below.
                            If kcsChanged = 0 Then ' (There is no negative reinforcement so it has no impact.)
                                If 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) > 0.001 Or 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) < -0.001 Or CrackControlReoChanged = 1 Or NegReoCentreChanged = 1 Then
                                    kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens
                                End If
                                If kcs(i) < 0.8 Then
                                    kcs(i) = 0.8
                                End If
                                ' Applied after the floor, so in this branch a negative midspan
                                ' moment leaves kcs at 2 whatever the areas give.
                                If MidspanMomkcs(i) < 0 Then
                                    kcs(i) = 2
                                End If
                            Else
                                ' Reporting is not suppressed in this pass, so each span that
                                ' fails a test here is added to AmReo.
                                If 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) > 0.001 Or 2 - 1.2 * AsecStrProv / AreaTens - kcs(i) < -0.001 Or kcs(i) < 0.8 Or (MidspanMomkcs(i) < 0 And kcs(i) < 2) Then
                                    m = True
                                    AmReo = AmReo & i & ", "
                                    If kcs(i) <> 2 - 1.2 * AsecStrProv / AreaTens Then
                                        kcs(i) = 2 - 1.2 * AsecStrProv / AreaTens  'This always results in a zero change in kcs because the value of kcs was determined at the previous negative reo amount (and was stored in kcslater). This line makes some sense although not much.
                                    End If
                                    If kcs(i) < 0.8 Then
                                        kcs(i) = 0.8
                                    End If
                                    If MidspanMomkcs(i) < 0 Then
                                        kcs(i) = 2
                                    End If
                                    If i = NoofSpans Then
                                        kcsChanged = 0
                                    End If
                                End If
                            End If
                        End If
                    Next i

                End If
            End If

            ' The form text boxes are refreshed only when ShowCompositeinput is 1, Brochure is 0
            ' and the form is visible; otherwise only the kcs array changes.
            If ShowCompositeinput = 1 Then
                If Brochure = 0 Then

                    If CompositeInputForm.Visible = True Then
                        For i = 1 To NoofSpans
                            ' A value of exactly 2 is shown unrounded. Others are rounded half up
                            ' to three decimals: for example, 1.77583 gives Int(1775.83 + 0.5) /
                            ' 1000 = 1.776.
                            If kcs(i) = 2 Then
                                CompositeInputForm.txtkcs(i).Text = CStr(kcs(i))
                            Else
                                CompositeInputForm.txtkcs(i).Text = Int(kcs(i) * 1000 + 0.5) / 1000
                            End If
                        Next i
                    End If

                End If

            End If
        End If

        ' Also reached when DesignStandard is not "AS"; m is then still False and nothing is
        ' shown.
        If m = True Then
            ' Trim removes the final space and Left drops the trailing comma, so "1, 3, " becomes
            ' "1, 3". m is set only together with an append, so the string is not empty here.
            AmReo = Left(Trim(AmReo), Len(Trim(AmReo)) - 1)
            ' Shown once per call and lists every reported span; the button result goes to the
            ' module-level msg.
            msg = MsgBox("kcs value for span(s) " & AmReo & " is unconservative and is being adjusted.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")

        End If

        ' Keeps the normal path out of the handler below.
        Exit Sub
' A cancellation, recognised by its error text, ends the procedure silently. Any other error shows
' its text and a follow-up message, then calls SaveProject; kcs values already written for earlier
' spans stay as they are.
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then

            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

    End Sub

End Module
