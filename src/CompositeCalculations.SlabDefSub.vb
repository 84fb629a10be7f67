' Computes the slab deflection along span n and keeps its running extremes across calls. The span
' is split at P1C and P2C into three regions, each with its own distributed load (W1C, W2C, W3C)
' and inertia (I1C, I2C, I3C). In each region the deflection is -(shear·x³/6 - w·x⁴/24 +
' moment·x²/2 + C1·x + C2)/I·1E+12, built from ShearSlabLHS and NegMomSlabLHS at the span's left
' end. The slope cubic of that expression goes into A, B, C and D before CalcSlabDefRegion runs;
' the x1..x3 it leaves are kept as candidate positions only if they fall inside the region. Point
' loads on the span subdivide the regions further and add their own shear, moment and constant
' terms segment by segment. Results go to shared arrays such as SlabDeflection, MaxSlabDef,
' MinSlabDef, the constant pairs, and the end slopes C1next and C1previous.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Module CompositeCalculations
	Private Sub SlabDefSub()
		' Scale factor for the point load being inserted, applied both to its magnitude and to its
		' integration-constant contributions.
		Dim VOS As Single
		' Indices 0..17. Each insertion writes index p+1, and p starts at 4, so at most 13 point
		' loads fit on a span. A further load raises a subscript error that ErrHandler reports.
		Dim PointDef(17) As Single
		On Error GoTo ErrHandler
		
		Dim i As Integer
		Dim j, p As Integer
		' A1 and A2 are running sums of the scaled point loads already passed (ΣP and ΣP·a). They
		' shift the shear and moment terms of every later segment. m holds the deflection at a
		' segment's end.
		Dim A1, A2, A3, A4, m As Single
		Dim C0 As Single
		Dim Deflection As Single
		' P1 is the end position of the current segment; P2 is the span end used for the slope
		' passed to the next span.
		Dim P1, P2 As Single
		' Used only when recording the end-of-span slope for span NoofSpans - 1 in the point-load
		' path.
		Dim Inertia, C1C As Single
		
		' Point-load path: it builds a sorted list of segment boundaries and exits before the
		' plain three-region path below runs.
		If PointLoadExists And NoofPtloadonSpan(n) > 0 Then
			' The boundary list starts as [0, P1C, P2C, span end]. PointDef tags each fixed
			' boundary with a sentinel (±1000000, ±2000000) so that later accumulation can tell
			' fixed boundaries from real point loads.
			DefPosLimits(n, 1) = 0
			PointDef(1) = -1000000
			CC1DefLimit(n, 1) = CC1
			CC2DefLimit(n, 1) = CC2
			
			DefPosLimits(n, 2) = P1C
			PointDef(2) = 1000000
			CC1DefLimit(n, 2) = CC3
			CC2DefLimit(n, 2) = CC4
			
			DefPosLimits(n, 3) = P2C
			PointDef(3) = 2000000
			CC1DefLimit(n, 3) = CC5
			CC2DefLimit(n, 3) = CC6
			
			' Point-load positions are divided by 1000 on the same scale as this span end, so
			' boundaries and load positions compare directly.
			DefPosLimits(n, 4) = SpanLength(n) / 1000
			PointDef(4) = -2000000
			p = 4
			
			' A load sitting exactly on P1C or P2C would create a zero-length segment. The region
			' boundary is therefore nudged 0.001 away from it, outward. This changes the shared
			' P1C/P2C values for the rest of the routine, and only exact equality triggers it.
			For Ln = 1 To NoofPtloadonSpan(n)
				If PtLPosOnSpan(n, Ln) / 1000 = P1C Then
					P1C = P1C - 0.001
					DefPosLimits(n, 2) = P1C
				End If
				If PtLPosOnSpan(n, Ln) / 1000 = P2C Then
					P2C = P2C + 0.001
					DefPosLimits(n, 3) = P2C
				End If
			Next Ln
			
			' Each load is inserted into the half-open segment [limit(i), limit(i+1)) that holds
			' it. Example: with limits [0,2,4,6] and a load at 3, i=2 matches and the list becomes
			' [0,2,3,4,6] with p=5.
			For Ln = 1 To NoofPtloadonSpan(n)
				For i = 1 To p - 1
					If PtLPosOnSpan(n, Ln) / 1000 >= DefPosLimits(n, i) - 0.000001 And PtLPosOnSpan(n, Ln) / 1000 < DefPosLimits(n, i + 1) - 0.000001 Then
						' Shifts the entries above the insertion point up by one. The constant
						' pairs are per segment, so there is one fewer of them, which is why they
						' shift only for j < p.
						For j = p To i + 1 Step -1
							DefPosLimits(n, j + 1) = DefPosLimits(n, j)
							PointDef(j + 1) = PointDef(j)
							If j < p Then
								CC1DefLimit(n, j + 1) = CC1DefLimit(n, j)
								CC2DefLimit(n, j + 1) = CC2DefLimit(n, j)
							End If
						Next j
						' Dead loads use 1+kcs under the "Total" criterion and kcs otherwise; live
						' loads use ShortTermFac + kcs·LongTermFac. For example, a load of 10 with
						' kcs = 2 is stored as 30 under Total and 20 otherwise.
						If LoadClass(PtLdNo(n, Ln)) = "Dead" Then
							If SlabDefCriterion(n) = "Total" Then
								PointDef(i + 1) = PTLOnSpan(n, Ln) * (1 + kcs(n))
								VOS = 1 + kcs(n)
							Else
								PointDef(i + 1) = PTLOnSpan(n, Ln) * kcs(n)
								VOS = kcs(n)
							End If
						ElseIf LoadClass(PtLdNo(n, Ln)) = "Live" Then 
							PointDef(i + 1) = PTLOnSpan(n, Ln) * (ShortTermFac(n) + kcs(n) * LongTermFac(n))
							VOS = ShortTermFac(n) + kcs(n) * LongTermFac(n)
						End If
						p = p + 1
						DefPosLimits(n, i + 1) = PtLPosOnSpan(n, Ln) / 1000
						' The new segment starts with the constants of the segment it was split
						' from; the load's own contributions are added next.
						CC1DefLimit(n, i + 1) = CC1DefLimit(n, i)
						CC2DefLimit(n, i + 1) = CC2DefLimit(n, i)
						
						' The load's constants are superposed on every segment j according to
						' where that segment ends (limit j+1) relative to the load, P1C and P2C.
						' The four constant pairs CC1/2, CC3/4, CC5/6 and CC7/8 PointDef cover the
						' four resulting zones, each scaled by VOS. The 0.000001 tolerances absorb
						' float rounding at shared boundaries.
						If DefPosLimits(n, i + 1) <= P1C + 0.000001 Then
							For j = 1 To p - 1
								If DefPosLimits(n, j + 1) <= DefPosLimits(n, i + 1) + 0.000001 Then
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC1PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC2PointDef(n, PtLdNo(n, Ln)) * VOS
								ElseIf DefPosLimits(n, j + 1) > DefPosLimits(n, i + 1) - 0.000001 And DefPosLimits(n, j + 1) <= P1C + 0.000001 Then 
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC3PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC4PointDef(n, PtLdNo(n, Ln)) * VOS
								ElseIf DefPosLimits(n, j + 1) > P1C - 0.000001 And DefPosLimits(n, j + 1) <= P2C + 0.000001 Then 
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC5PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC6PointDef(n, PtLdNo(n, Ln)) * VOS
								ElseIf DefPosLimits(n, j + 1) > P2C - 0.000001 Then 
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC7PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC8PointDef(n, PtLdNo(n, Ln)) * VOS
								End If
							Next j
						ElseIf DefPosLimits(n, i + 1) > P1C - 0.000001 And DefPosLimits(n, i + 1) <= P2C + 0.000001 Then 
							For j = 1 To p - 1
								If DefPosLimits(n, j + 1) <= P1C + 0.000001 Then
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC1PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC2PointDef(n, PtLdNo(n, Ln)) * VOS
								ElseIf DefPosLimits(n, j + 1) <= DefPosLimits(n, i + 1) + 0.000001 And DefPosLimits(n, j + 1) > P1C - 0.000001 Then 
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC3PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC4PointDef(n, PtLdNo(n, Ln)) * VOS
								ElseIf DefPosLimits(n, j + 1) > DefPosLimits(n, i + 1) - 0.000001 And DefPosLimits(n, j + 1) <= P2C + 0.000001 Then 
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC5PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC6PointDef(n, PtLdNo(n, Ln)) * VOS
								ElseIf DefPosLimits(n, j + 1) > P2C - 0.000001 Then 
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC7PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC8PointDef(n, PtLdNo(n, Ln)) * VOS
								End If
							Next j
						ElseIf DefPosLimits(n, i + 1) > P2C - 0.000001 Then 
							For j = 1 To p - 1
								If DefPosLimits(n, j + 1) <= P1C + 0.000001 Then
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC1PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC2PointDef(n, PtLdNo(n, Ln)) * VOS
								ElseIf DefPosLimits(n, j + 1) > P1C - 0.000001 And DefPosLimits(n, j + 1) <= P2C + 0.000001 Then 
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC3PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC4PointDef(n, PtLdNo(n, Ln)) * VOS
								ElseIf DefPosLimits(n, j + 1) <= DefPosLimits(n, i + 1) + 0.000001 And DefPosLimits(n, j + 1) > P2C - 0.000001 Then 
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC5PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC6PointDef(n, PtLdNo(n, Ln)) * VOS
								ElseIf DefPosLimits(n, j + 1) > DefPosLimits(n, i + 1) - 0.000001 Then 
									CC1DefLimit(n, j) = CC1DefLimit(n, j) + CC7PointDef(n, PtLdNo(n, Ln)) * VOS
									CC2DefLimit(n, j) = CC2DefLimit(n, j) + CC8PointDef(n, PtLdNo(n, Ln)) * VOS
								End If
							Next j
						End If
						' A load belongs to exactly one segment, so the search stops once it has
						' been inserted.
						Exit For
					End If
				Next i
			Next Ln
			' The boundary count is stored so that other routines can walk the same segments.
			NoofDefPos(n) = p
			A1 = 0
			A2 = 0
			A3 = 0
			C0 = 0
			A4 = 0
			
			' For span 2, records the slope at its left end (x = 0, where the slope reduces to
			' -C1/I1C).
			If n = 2 Then C1next = -CC1DefLimit(n, 1) / I1C(n)
			' Segment i runs from limit i-1 to limit i. The branch is chosen by the segment's end
			' relative to P1C and P2C, and the segment uses the constant pair of index i-1.
			For i = 2 To p
				If DefPosLimits(n, i) <= P1C Then
					C1 = CC1DefLimit(n, i - 1)
					C2 = CC2DefLimit(n, i - 1)
					' Only on the first segment: deflection at the span start seeds
					' SlabDeflection, and also seeds Max/MinSlabDef when a new run begins
					' (StartMoving and not MaxDefSaved).
					If i = 2 Then
						x1 = DefPosLimits(n, 1)
						Deflection = -(((ShearSlabLHS(3 + NoofSpans, n)) * (x1 ^ 3) / 6 - W1C * (x1 ^ 4) / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x1 ^ 2) / 2) + C1 * x1 + C2) / I1C(n) * 1.0E+12
						SlabDeflection(n) = Deflection
						If StartMoving = True And MaxDefSaved = False Then
							MaxSlabDef(n) = Deflection
							MinSlabDef(n) = Deflection
						Else
							If Abs(Deflection) > Abs(MaxSlabDef(n)) Then
								MaxSlabDef(n) = Deflection
							End If
							If Deflection < MinSlabDef(n) Then
								MinSlabDef(n) = Deflection
							End If
						End If
					End If
					
					' Slope cubic for region 1 with the accumulated point loads: shear reduced by
					' A1 and moment increased by A2.
					A = -W1C / 6
					B = ShearSlabLHS(3 + NoofSpans, n) / 2 - A1 / 2
					C = NegMomSlabLHS(3 + NoofSpans, n) + A2
					D = CC1DefLimit(n, i - 1)
					
					CalcSlabDefRegion()
					
					' Candidates outside the current segment are marked -1000, which every later
					' test treats as "no value".
					If x1 >= DefPosLimits(n, i - 1) And x1 <= DefPosLimits(n, i) Then
						x1 = x1
					Else
						x1 = -1000
					End If
					If x2 >= DefPosLimits(n, i - 1) And x2 <= DefPosLimits(n, i) Then
						x2 = x2
					Else
						x2 = -1000
					End If
					If x3 >= DefPosLimits(n, i - 1) And x3 <= DefPosLimits(n, i) Then
						x3 = x3
					Else
						x3 = -1000
					End If
					
					' On a cantilever's first span, the span start is evaluated even when no
					' candidate falls in the first segment.
					If IsCantilever = 1 And n = 1 And i = 2 And x1 = -1000 Then
						x1 = 0
					End If
					If x1 <> -1000 Then
						Deflection1 = -(((ShearSlabLHS(3 + NoofSpans, n) - A1) * (x1 ^ 3) / 6 - W1C * (x1 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + A2) * (x1 ^ 2) / 2) + C1 * x1 + C2) / I1C(n) * 1.0E+12
					End If
					If x2 <> -1000 Then
						Deflection2 = -(((ShearSlabLHS(3 + NoofSpans, n) - A1) * (x2 ^ 3) / 6 - W1C * (x2 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + A2) * (x2 ^ 2) / 2) + C1 * x2 + C2) / I1C(n) * 1.0E+12
					End If
					If x3 <> -1000 Then
						Deflection3 = -(((ShearSlabLHS(3 + NoofSpans, n) - A1) * (x3 ^ 3) / 6 - W1C * (x3 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + A2) * (x3 ^ 2) / 2) + C1 * x3 + C2) / I1C(n) * 1.0E+12
						Deflection4 = Deflection3
					End If
					' The deflection at the segment's end is always evaluated, so boundary values
					' count even without an interior candidate.
					P1 = DefPosLimits(n, i)
					m = -(((ShearSlabLHS(3 + NoofSpans, n) - A1) * (P1 ^ 3) / 6 - W1C * (P1 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + A2) * (P1 ^ 2) / 2) + C1 * P1 + C2) / I1C(n) * 1.0E+12
					
					' SlabDeflection keeps the largest positive value. Only when all candidates
					' and m are negative does it take the largest magnitude instead.
					If Deflection1 > SlabDeflection(n) And x1 <> -1000 Then SlabDeflection(n) = Deflection1
					If Deflection2 > SlabDeflection(n) And x2 <> -1000 Then SlabDeflection(n) = Deflection2
					If Deflection3 > SlabDeflection(n) And x3 <> -1000 Then SlabDeflection(n) = Deflection3
					If m > SlabDeflection(n) And P1 <> -1000 Then SlabDeflection(n) = m
					If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 And m < 0 Then
						If Abs(Deflection1) > Abs(SlabDeflection(n)) Then SlabDeflection(n) = Deflection1
						If Abs(Deflection2) > Abs(SlabDeflection(n)) Then SlabDeflection(n) = Deflection2
						If Abs(Deflection3) > Abs(SlabDeflection(n)) Then SlabDeflection(n) = Deflection3
						If Abs(m) > Abs(SlabDeflection(n)) Then SlabDeflection(n) = m
					End If
					
					' MaxSlabDef tracks the largest magnitude with its sign, and MinSlabDef the
					' most negative signed value, over every valid candidate and the segment end.
					If x1 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection1) Then MaxSlabDef(n) = Deflection1
					If x2 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection2) Then MaxSlabDef(n) = Deflection2
					If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection3) Then MaxSlabDef(n) = Deflection3
					If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection4) Then MaxSlabDef(n) = Deflection4
					
					If P1 <> -1000 And Abs(MaxSlabDef(n)) < Abs(m) Then MaxSlabDef(n) = m
					
					If x1 <> -1000 And MinSlabDef(n) > Deflection1 Then MinSlabDef(n) = Deflection1
					If x2 <> -1000 And MinSlabDef(n) > Deflection2 Then MinSlabDef(n) = Deflection2
					If x3 <> -1000 And MinSlabDef(n) > Deflection3 Then MinSlabDef(n) = Deflection3
					If x3 <> -1000 And MinSlabDef(n) > Deflection4 Then MinSlabDef(n) = Deflection4
					If P1 <> -1000 And MinSlabDef(n) > m Then MinSlabDef(n) = m
					' Snaps a MinSlabDef within ±1e-10 to exactly zero.
					If MinSlabDef(n) < 0.0000000001 And MinSlabDef(n) > -0.0000000001 Then MinSlabDef(n) = 0
					
					' Records the region-1 load and the constants of the last region-1 segment
					' processed.
					wSlabDef(n) = W1C
					C1SlabDef(n) = C1
					C2SlabDef(n) = C2
				ElseIf DefPosLimits(n, i) > P1C And DefPosLimits(n, i) <= P2C Then 
					' Region 2: the distributed load changes from W1C to W2C at P1C, which adds
					' the W1C−W2C step terms to the shear and moment coefficients.
					A = -W2C / 6
					B = ShearSlabLHS(3 + NoofSpans, n) / 2 - W1C * P1C / 2 + W2C * P1C / 2 - A1 / 2
					C = NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 - W2C * (P1C ^ 2) / 2 + A2
					D = CC1DefLimit(n, i - 1)
					
					CalcSlabDefRegion()
					
					If x1 >= DefPosLimits(n, i - 1) And x1 <= DefPosLimits(n, i) Then
						x1 = x1
					Else
						x1 = -1000
					End If
					If x2 >= DefPosLimits(n, i - 1) And x2 <= DefPosLimits(n, i) Then
						x2 = x2
					Else
						x2 = -1000
					End If
					If x3 >= DefPosLimits(n, i - 1) And x3 <= DefPosLimits(n, i) Then
						x3 = x3
					Else
						x3 = -1000
					End If
					
					C1 = CC1DefLimit(n, i - 1)
					C2 = CC2DefLimit(n, i - 1)
					If x1 <> -1000 Then
						Deflection1 = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - A1) * (x1 ^ 3) / 6 - W2C * (x1 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 - W2C * (P1C ^ 2) / 2 + A2) * (x1 ^ 2) / 2) + C1 * x1 + C2) / I2C(n) * 1.0E+12
					End If
					If x2 <> -1000 Then
						Deflection2 = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - A1) * (x2 ^ 3) / 6 - W2C * (x2 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 - W2C * (P1C ^ 2) / 2 + A2) * (x2 ^ 2) / 2) + C1 * x2 + C2) / I2C(n) * 1.0E+12
					End If
					If x3 <> -1000 Then
						Deflection3 = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - A1) * (x3 ^ 3) / 6 - W2C * (x3 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 - W2C * (P1C ^ 2) / 2 + A2) * (x3 ^ 2) / 2) + C1 * x3 + C2) / I2C(n) * 1.0E+12
						Deflection4 = Deflection3
					End If
					' Deflection4 is seeded with the first valid candidate (or 0) and then raised
					' to the segment's best value, using the same positive-first rule as region 1.
					If x1 <> -1000 Then
						Deflection4 = Deflection1
					ElseIf x2 <> -1000 Then 
						Deflection4 = Deflection2
					ElseIf x3 <> -1000 Then 
						Deflection4 = Deflection3
					Else
						Deflection4 = 0
					End If
					P1 = DefPosLimits(n, i)
					m = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C + W2C * P1C - A1) * (P1 ^ 3) / 6 - W2C * (P1 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 - W2C * (P1C ^ 2) / 2 + A2) * (P1 ^ 2) / 2) + C1 * P1 + C2) / I2C(n) * 1.0E+12
					
					If Deflection1 > Deflection4 And x1 <> -1000 Then Deflection4 = Deflection1
					If Deflection2 > Deflection4 And x2 <> -1000 Then Deflection4 = Deflection2
					If Deflection3 > Deflection4 And x3 <> -1000 Then Deflection4 = Deflection3
					If m > Deflection4 And P1 <> -1000 Then Deflection4 = m
					
					If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 And m < 0 Then
						Deflection4 = Deflection1
						If Abs(Deflection2) > Abs(Deflection4) Then Deflection4 = Deflection2
						If Abs(Deflection3) > Abs(Deflection4) Then Deflection4 = Deflection3
						If Abs(m) > Abs(Deflection4) Then Deflection4 = m
					End If
					
					' Merges the segment's best value into SlabDeflection. A larger value wins if
					' either value is non-negative; if both are negative, the larger magnitude
					' wins. For example, SlabDeflection 2 against -5 stays 2, while -3 against -5
					' becomes -5. The constants of the winning segment are stored alongside it.
					If Deflection4 > SlabDeflection(n) And (Deflection4 >= 0 Or SlabDeflection(n) >= 0) Then
						SlabDeflection(n) = Deflection4
						C1SlabDef(n) = C1
						C2SlabDef(n) = C2
					ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then 
						If Abs(Deflection4) > Abs(SlabDeflection(n)) Then
							SlabDeflection(n) = Deflection4
							C1SlabDef(n) = C1
							C2SlabDef(n) = C2
						End If
					End If
					
					If x1 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection1) Then MaxSlabDef(n) = Deflection1
					If x2 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection2) Then MaxSlabDef(n) = Deflection2
					If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection3) Then MaxSlabDef(n) = Deflection3
					If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection4) Then MaxSlabDef(n) = Deflection4
					If P1 <> -1000 And Abs(MaxSlabDef(n)) < Abs(m) Then MaxSlabDef(n) = m
					If x1 <> -1000 And MinSlabDef(n) > Deflection1 Then MinSlabDef(n) = Deflection1
					If x2 <> -1000 And MinSlabDef(n) > Deflection2 Then MinSlabDef(n) = Deflection2
					If x3 <> -1000 And MinSlabDef(n) > Deflection3 Then MinSlabDef(n) = Deflection3
					If x3 <> -1000 And MinSlabDef(n) > Deflection4 Then MinSlabDef(n) = Deflection4
					If P1 <> -1000 And MinSlabDef(n) > m Then MinSlabDef(n) = m
				ElseIf DefPosLimits(n, i) > P2C Then 
					' Region 3: the W2C block over P1C..P2C acts at its midpoint (P1C+P2C)/2, and
					' W3C starts at P2C.
					A = -W3C / 6
					B = ShearSlabLHS(3 + NoofSpans, n) / 2 - W1C * P1C / 2 - W2C * (P2C - P1C) / 2 + W3C * P2C / 2 - A1 / 2
					C = NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 + W2C * (P2C - P1C) / 2 * (P1C + P2C) - W3C * (P2C ^ 2) / 2 + A2
					D = CC1DefLimit(n, i - 1)
					
					CalcSlabDefRegion()
					
					If x1 >= DefPosLimits(n, i - 1) And x1 <= DefPosLimits(n, i) Then
						x1 = x1
					Else
						x1 = -1000
					End If
					If x2 >= DefPosLimits(n, i - 1) And x2 <= DefPosLimits(n, i) Then
						x2 = x2
					Else
						x2 = -1000
					End If
					If x3 >= DefPosLimits(n, i - 1) And x3 <= DefPosLimits(n, i) Then
						x3 = x3
					Else
						x3 = -1000
					End If
					
					C1 = CC1DefLimit(n, i - 1)
					C2 = CC2DefLimit(n, i - 1)
					' On a cantilever's last span, the span end is evaluated when no third
					' candidate lands in the segment.
					If IsCantilever = 1 And n = NoofSpans And x3 = -1000 Then
						x3 = SpanLength(n) / 1000
					End If
					If x1 <> -1000 Then
						Deflection1 = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - A1) * (x1 ^ 3) / 6 - W3C * (x1 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * (P2C ^ 2) / 2 + A2) * (x1 ^ 2) / 2) + C1 * x1 + C2) / I3C(n) * 1.0E+12
					End If
					If x2 <> -1000 Then
						Deflection2 = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - A1) * (x2 ^ 3) / 6 - W3C * (x2 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * (P2C ^ 2) / 2 + A2) * (x2 ^ 2) / 2) + C1 * x2 + C2) / I3C(n) * 1.0E+12
					End If
					If x3 <> -1000 Then
						Deflection3 = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - A1) * (x3 ^ 3) / 6 - W3C * (x3 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * (P2C ^ 2) / 2 + A2) * (x3 ^ 2) / 2) + C1 * x3 + C2) / I3C(n) * 1.0E+12
						Deflection4 = Deflection3
					End If
					
					If x1 <> -1000 Then
						Deflection4 = Deflection1
					ElseIf x2 <> -1000 Then 
						Deflection4 = Deflection2
					ElseIf x3 <> -1000 Then 
						Deflection4 = Deflection3
					Else
						Deflection4 = 0
					End If
					P1 = DefPosLimits(n, i)
					m = -(((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - A1) * (P1 ^ 3) / 6 - W3C * (P1 ^ 4) / 24 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * (P2C ^ 2) / 2 + A2) * (P1 ^ 2) / 2) + C1 * P1 + C2) / I3C(n) * 1.0E+12
					
					If Deflection1 > Deflection4 And x1 <> -1000 Then Deflection4 = Deflection1
					If Deflection2 > Deflection4 And x2 <> -1000 Then Deflection4 = Deflection2
					If Deflection3 > Deflection4 And x3 <> -1000 Then Deflection4 = Deflection3
					If m > Deflection4 And P1 <> -1000 Then Deflection4 = m
					If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 And m < 0 Then
						Deflection4 = Deflection1
						If Abs(Deflection2) > Abs(Deflection4) Then Deflection4 = Deflection2
						If Abs(Deflection3) > Abs(Deflection4) Then Deflection4 = Deflection3
						If Abs(m) > Abs(Deflection4) Then Deflection4 = m
					End If
					
					If Deflection4 > SlabDeflection(n) And (Deflection4 >= 0 Or SlabDeflection(n) >= 0) Then
						SlabDeflection(n) = Deflection4
						C1SlabDef(n) = C1
						C2SlabDef(n) = C2
					ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then 
						If Abs(Deflection4) > Abs(SlabDeflection(n)) Then
							SlabDeflection(n) = Deflection4
							C1SlabDef(n) = C1
							C2SlabDef(n) = C2
						End If
					End If
					
					If x1 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection1) Then MaxSlabDef(n) = Deflection1
					If x2 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection2) Then MaxSlabDef(n) = Deflection2
					If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection3) Then MaxSlabDef(n) = Deflection3
					If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection4) Then MaxSlabDef(n) = Deflection4
					If P1 <> -1000 And Abs(MaxSlabDef(n)) < Abs(m) Then MaxSlabDef(n) = m
					
					If x1 <> -1000 And MinSlabDef(n) > Deflection1 Then MinSlabDef(n) = Deflection1
					If x2 <> -1000 And MinSlabDef(n) > Deflection2 Then MinSlabDef(n) = Deflection2
					If x3 <> -1000 And MinSlabDef(n) > Deflection3 Then MinSlabDef(n) = Deflection3
					If x3 <> -1000 And MinSlabDef(n) > Deflection4 Then MinSlabDef(n) = Deflection4
					If P1 <> -1000 And MinSlabDef(n) > m Then MinSlabDef(n) = m
					
					' Stores the base region constants CC1..CC6, without point-load additions.
					' This overwrites the C1/C2 pair set just above.
					C1SlabDef(n) = CC1
					C2SlabDef(n) = CC2
					C3SlabDef(n) = CC3
					C4SlabDef(n) = CC4
					C5SlabDef(n) = CC5
					C6SlabDef(n) = CC6
					' Under the BS standard with FlexCrackControl 3, the span's total deflection
					' is taken as its current extreme.
					If DesignStandard = "BS" And FlexCrackControl = 3 Then DeflectionTotal(n) = MaxSlabDef(n)
				End If
				' After segment i has been processed, the load at its end boundary is added to the
				' running sums. The sentinels 1000000 and 2000000 fail the < test, and the
				' span-end sentinel is excluded by i < p, so only real point loads accumulate.
				If PointDef(i) < 1000000 And i < p Then 
					A1 = A1 + PointDef(i)
					A2 = A2 + PointDef(i) * DefPosLimits(n, i)
					A3 = A3 + PointDef(i) * (DefPosLimits(n, i) ^ 2) / 2
					A4 = A4 + PointDef(i) * (DefPosLimits(n, i) ^ 3) / 6
				End If
			Next i
			
			' C1C is the slope expression at the span end without its C1 term, so C1previous
			' equals -(full slope)/I3C for region 3.
			If n = NoofSpans - 1 Then 
				'record values to calculate C1 for the next span
				P2 = SpanLength(n) / 1000
				Inertia = I3C(n)
				' The region-3 slope polynomial, with the point-load sums, evaluated at the span
				' end P2.
				C1C = -((ShearSlabLHS(3 + NoofSpans, n) - W1C * P1C - W2C * (P2C - P1C) + W3C * P2C - A1) * (P2 ^ 2) / 2 - W3C * (P2 ^ 3) / 6 + (NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 + W2C * (P2C - P1C) * P1C + W2C * (P2C - P1C) * (P2C - P1C) / 2 - W3C * (P2C ^ 2) / 2 + A2) * P2)
				C1previous = (C1C - C1) / Inertia
			End If
			
			' Skips the plain three-region path, which assumes no point loads.
			Exit Sub
		End If
		
		' Plain path: the span has only the three distributed-load regions, with constants
		' CC1..CC6 and no subdivision.
		If n = 2 Then C1next = -CC1 / I1C(n)
		
		' Slope cubic for region 1 (0 ≤ x ≤ P1C): the derivative of the deflection polynomial,
		' with D as its constant C1.
		A = -W1C / 6
		B = ShearSlabLHS(3 + NoofSpans, n) / 2
		C = NegMomSlabLHS(3 + NoofSpans, n)
		D = CC1
		
		CalcSlabDefRegion()
		
		' Candidates outside [0, P1C] are discarded with the -1000 marker.
		If x1 >= 0 And x1 <= P1C Then
			x1 = x1
		Else
			x1 = -1000
		End If
		If x2 >= 0 And x2 <= P1C Then
			x2 = x2
		Else
			x2 = -1000
		End If
		If x3 >= 0 And x3 <= P1C Then
			x3 = x3
		Else
			x3 = -1000
		End If
		
		C1 = CC1
		C2 = CC2
		
		' On a cantilever's first span, x = 0 is evaluated when no region-1 candidate exists.
		If IsCantilever = 1 And n = 1 And x1 = -1000 Then
			x1 = 0
		End If
		If x1 <> -1000 Then
			Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) * (x1 ^ 3) / 6 - W1C * (x1 ^ 4) / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x1 ^ 2) / 2) + C1 * x1 + C2) / I1C(n) * 1.0E+12
		End If
		If x2 <> -1000 Then
			Deflection2 = -((ShearSlabLHS(3 + NoofSpans, n) * (x2 ^ 3) / 6 - W1C * (x2 ^ 4) / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x2 ^ 2) / 2) + C1 * x2 + C2) / I1C(n) * 1.0E+12
		End If
		If x3 <> -1000 Then
			Deflection3 = -((ShearSlabLHS(3 + NoofSpans, n) * (x3 ^ 3) / 6 - W1C * (x3 ^ 4) / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x3 ^ 2) / 2) + C1 * x3 + C2) / I1C(n) * 1.0E+12
			Deflection4 = Deflection3
		End If
		
		' SlabDeflection starts from the first valid candidate (0 if none), is raised to the
		' largest, and switches to the largest magnitude when all three are negative.
		If x1 <> -1000 Then
			SlabDeflection(n) = Deflection1
		ElseIf x2 <> -1000 Then 
			SlabDeflection(n) = Deflection2
		ElseIf x3 <> -1000 Then 
			SlabDeflection(n) = Deflection3
		Else
			SlabDeflection(n) = 0
		End If
		If Deflection1 > SlabDeflection(n) And x1 <> -1000 Then SlabDeflection(n) = Deflection1
		If Deflection2 > SlabDeflection(n) And x2 <> -1000 Then SlabDeflection(n) = Deflection2
		If Deflection3 > SlabDeflection(n) And x3 <> -1000 Then SlabDeflection(n) = Deflection3
		If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
			SlabDeflection(n) = Deflection1
			If Abs(Deflection2) > Abs(SlabDeflection(n)) Then SlabDeflection(n) = Deflection2
			If Abs(Deflection3) > Abs(SlabDeflection(n)) Then SlabDeflection(n) = Deflection3
		End If
		
		' At the start of a new run the maximum restarts from this span's value; otherwise it is
		' kept only if exceeded in magnitude.
		If StartMoving = True And MaxDefSaved = False Then
			MaxSlabDef(n) = SlabDeflection(n)
		Else
			If Abs(SlabDeflection(n)) > Abs(MaxSlabDef(n)) Then
				MaxSlabDef(n) = SlabDeflection(n)
			End If
		End If
		If x1 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection1) Then MaxSlabDef(n) = Deflection1
		If x2 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection2) Then MaxSlabDef(n) = Deflection2
		If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection3) Then MaxSlabDef(n) = Deflection3
		If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection4) Then MaxSlabDef(n) = Deflection4
		' MinSlabDef, like MaxSlabDef, resets only when StartMoving is set and MaxDefSaved is
		' False.
		If StartMoving = True And MaxDefSaved = False Then
			MinSlabDef(n) = SlabDeflection(n)
		Else
			If SlabDeflection(n) < MinSlabDef(n) Then
				MinSlabDef(n) = SlabDeflection(n)
			End If
		End If
		If x1 <> -1000 And MinSlabDef(n) > Deflection1 Then MinSlabDef(n) = Deflection1
		If x2 <> -1000 And MinSlabDef(n) > Deflection2 Then MinSlabDef(n) = Deflection2
		If x3 <> -1000 And MinSlabDef(n) > Deflection3 Then MinSlabDef(n) = Deflection3
		If x3 <> -1000 And MinSlabDef(n) > Deflection4 Then MinSlabDef(n) = Deflection4
		If MinSlabDef(n) < 0.0000000001 And MinSlabDef(n) > -0.0000000001 Then MinSlabDef(n) = 0
		
		' Records region 1's load and constants before regions 2 and 3 are examined.
		wSlabDef(n) = W1C
		C1SlabDef(n) = C1
		C2SlabDef(n) = C2
		' Region 2 slope cubic, expanded from a form with a W1C·P1C resultant at P1C/2 and W2C
		' acting from P1C. For example, the constant term picks up -W1C·P1C³/8 + W2C·P1C³/6 on top
		' of CC3.
		A = -W2C / 6
		B = ShearSlabLHS(3 + NoofSpans, n) / 2 - W1C * P1C / 2 + W2C * P1C / 2
		C = NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 - W2C * (P1C ^ 2) / 2
		D = CC3 - W1C * ((P1C) ^ 3) / 8 + W2C * ((P1C) ^ 3) / 6
		
		CalcSlabDefRegion()
		
		' Only candidates within [P1C, P2C] are kept.
		If x1 >= P1C And x1 <= P2C Then
			x1 = x1
		Else
			x1 = -1000
		End If
		If x2 >= P1C And x2 <= P2C Then
			x2 = x2
		Else
			x2 = -1000
		End If
		If x3 >= P1C And x3 <= P2C Then
			x3 = x3
		Else
			x3 = -1000
		End If
		C1 = CC3
		C2 = CC4
		If x1 <> -1000 Then
			Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) * (x1 ^ 3) / 6 - W1C * P1C * (x1 - P1C / 2) ^ 3 / 6 - W2C * (x1 - P1C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x1 ^ 2) / 2) + C1 * x1 + C2) / I2C(n) * 1.0E+12
		End If
		If x2 <> -1000 Then
			Deflection2 = -((ShearSlabLHS(3 + NoofSpans, n) * (x2 ^ 3) / 6 - W1C * P1C * (x2 - P1C / 2) ^ 3 / 6 - W2C * (x2 - P1C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x2 ^ 2) / 2) + C1 * x2 + C2) / I2C(n) * 1.0E+12
		End If
		If x3 <> -1000 Then
			Deflection3 = -((ShearSlabLHS(3 + NoofSpans, n) * (x3 ^ 3) / 6 - W1C * P1C * (x3 - P1C / 2) ^ 3 / 6 - W2C * (x3 - P1C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x3 ^ 2) / 2) + C1 * x3 + C2) / I2C(n) * 1.0E+12
			Deflection4 = Deflection3
		End If
		
		' Best region-2 value, chosen with the same positive-first, then largest-magnitude rule.
		If x1 <> -1000 Then
			Deflection4 = Deflection1
		ElseIf x2 <> -1000 Then 
			Deflection4 = Deflection2
		ElseIf x3 <> -1000 Then 
			Deflection4 = Deflection3
		Else
			Deflection4 = 0
		End If
		If Deflection1 > Deflection4 And x1 <> -1000 Then Deflection4 = Deflection1
		If Deflection2 > Deflection4 And x2 <> -1000 Then Deflection4 = Deflection2
		If Deflection3 > Deflection4 And x3 <> -1000 Then Deflection4 = Deflection3
		
		If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
			Deflection4 = Deflection1
			If Abs(Deflection2) > Abs(Deflection4) Then Deflection4 = Deflection2
			If Abs(Deflection3) > Abs(Deflection4) Then Deflection4 = Deflection3
		End If
		
		' A region-2 value replaces SlabDeflection under the same merge rule as the point-load
		' path, and the CC3/CC4 pair is recorded with it.
		If Deflection4 > SlabDeflection(n) And (Deflection4 >= 0 Or SlabDeflection(n) >= 0) Then
			SlabDeflection(n) = Deflection4
			C1SlabDef(n) = CC3
			C2SlabDef(n) = CC4
		ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then 
			If Abs(Deflection4) > Abs(SlabDeflection(n)) Then
				SlabDeflection(n) = Deflection4
				C1SlabDef(n) = CC3
				C2SlabDef(n) = CC4
			End If
		End If
		
		If x1 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection1) Then MaxSlabDef(n) = Deflection1
		If x2 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection2) Then MaxSlabDef(n) = Deflection2
		If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection3) Then MaxSlabDef(n) = Deflection3
		If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection4) Then MaxSlabDef(n) = Deflection4
		If x1 <> -1000 And MinSlabDef(n) > Deflection1 Then MinSlabDef(n) = Deflection1
		If x2 <> -1000 And MinSlabDef(n) > Deflection2 Then MinSlabDef(n) = Deflection2
		If x3 <> -1000 And MinSlabDef(n) > Deflection3 Then MinSlabDef(n) = Deflection3
		If x3 <> -1000 And MinSlabDef(n) > Deflection4 Then MinSlabDef(n) = Deflection4
		
		' Region 3 slope cubic: the W2C block acts as a resultant (P2C−P1C)·W2C at its midpoint,
		' and W3C starts at P2C. The constant D is expanded from CC5.
		A = -W3C / 6
		B = ShearSlabLHS(3 + NoofSpans, n) / 2 - W1C * P1C / 2 - W2C * (P2C - P1C) / 2 + W3C * P2C / 2
		C = NegMomSlabLHS(3 + NoofSpans, n) + W1C * (P1C ^ 2) / 2 + W2C * (P2C - P1C) / 2 * (P1C + P2C) - W3C * (P2C ^ 2) / 2
		D = CC5 - W1C * ((P1C) ^ 3) / 8 - W2C * (P2C - P1C) / 2 * ((P1C + P2C) ^ 2) / 4 + W3C * ((P2C) ^ 3) / 6
		
		CalcSlabDefRegion()
		
		' Region 3 runs from P2C up to LC.
		If x1 >= P2C And x1 <= LC Then
			x1 = x1
		Else
			x1 = -1000
		End If
		If x2 >= P2C And x2 <= LC Then
			x2 = x2
		Else
			x2 = -1000
		End If
		If x3 >= P2C And x3 <= LC Then
			x3 = x3
		Else
			x3 = -1000
		End If
		C1 = CC5
		C2 = CC6
		
		' On a cantilever's last span, the span end is evaluated when no third candidate lies in
		' region 3.
		If IsCantilever = 1 And n = NoofSpans And x3 = -1000 Then
			x3 = SpanLength(n) / 1000
		End If
		If x1 <> -1000 Then
			Deflection1 = -((ShearSlabLHS(3 + NoofSpans, n) * (x1 ^ 3) / 6 - W1C * P1C * (x1 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) / 6 * (x1 - (P1C + P2C) / 2) ^ 3 - W3C * (x1 - P2C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x1 ^ 2) / 2) + C1 * x1 + C2) / I3C(n) * 1.0E+12
		End If
		If x2 <> -1000 Then
			Deflection2 = -((ShearSlabLHS(3 + NoofSpans, n) * (x2 ^ 3) / 6 - W1C * P1C * (x2 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) / 6 * (x2 - (P1C + P2C) / 2) ^ 3 - W3C * (x2 - P2C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x2 ^ 2) / 2) + C1 * x2 + C2) / I3C(n) * 1.0E+12
		End If
		If x3 <> -1000 Then
			Deflection3 = -((ShearSlabLHS(3 + NoofSpans, n) * (x3 ^ 3) / 6 - W1C * P1C * (x3 - P1C / 2) ^ 3 / 6 - W2C * (P2C - P1C) / 6 * (x3 - (P1C + P2C) / 2) ^ 3 - W3C * (x3 - P2C) ^ 4 / 24 + NegMomSlabLHS(3 + NoofSpans, n) * (x3 ^ 2) / 2) + C1 * x3 + C2) / I3C(n) * 1.0E+12
			Deflection4 = Deflection3
		End If
		
		If x1 <> -1000 Then
			Deflection4 = Deflection1
		ElseIf x2 <> -1000 Then 
			Deflection4 = Deflection2
		ElseIf x3 <> -1000 Then 
			Deflection4 = Deflection3
		Else
			Deflection4 = 0
		End If
		If Deflection1 > Deflection4 And x1 <> -1000 Then Deflection4 = Deflection1
		If Deflection2 > Deflection4 And x2 <> -1000 Then Deflection4 = Deflection2
		If Deflection3 > Deflection4 And x3 <> -1000 Then Deflection4 = Deflection3
		If Deflection1 < 0 And Deflection2 < 0 And Deflection3 < 0 Then
			Deflection4 = Deflection1
			If Abs(Deflection2) > Abs(Deflection4) Then Deflection4 = Deflection2
			If Abs(Deflection3) > Abs(Deflection4) Then Deflection4 = Deflection3
		End If
		
		If Deflection4 > SlabDeflection(n) And (Deflection4 >= 0 Or SlabDeflection(n) >= 0) Then
			SlabDeflection(n) = Deflection4
			C1SlabDef(n) = CC5
			C2SlabDef(n) = CC6
		ElseIf Deflection4 < 0 And SlabDeflection(n) < 0 Then 
			If Abs(Deflection4) > Abs(SlabDeflection(n)) Then
				SlabDeflection(n) = Deflection4
				C1SlabDef(n) = CC5
				C2SlabDef(n) = CC6
			End If
		End If
		
		If x1 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection1) Then MaxSlabDef(n) = Deflection1
		If x2 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection2) Then MaxSlabDef(n) = Deflection2
		If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection3) Then MaxSlabDef(n) = Deflection3
		If x3 <> -1000 And Abs(MaxSlabDef(n)) < Abs(Deflection4) Then MaxSlabDef(n) = Deflection4
		If x1 <> -1000 And MinSlabDef(n) > Deflection1 Then MinSlabDef(n) = Deflection1
		If x2 <> -1000 And MinSlabDef(n) > Deflection2 Then MinSlabDef(n) = Deflection2
		If x3 <> -1000 And MinSlabDef(n) > Deflection3 Then MinSlabDef(n) = Deflection3
		If x3 <> -1000 And MinSlabDef(n) > Deflection4 Then MinSlabDef(n) = Deflection4
		
		' Stores all three constant pairs for later use. This overwrites the pair recorded with
		' the winning region.
		C1SlabDef(n) = CC1
		C2SlabDef(n) = CC2
		C3SlabDef(n) = CC3
		C4SlabDef(n) = CC4
		C5SlabDef(n) = CC5
		C6SlabDef(n) = CC6
		If DesignStandard = "BS" And FlexCrackControl = 3 Then DeflectionTotal(n) = MaxSlabDef(n)
		
		' A..D still hold the region-3 slope cubic, so this gives -(slope at span end)/I3C.
		If n = NoofSpans - 1 Then 
			'record values to calculate C1 for the next span
			P2 = SpanLength(n) / 1000
			C1previous = -(A * (P2 ^ 3) + B * (P2 ^ 2) + C * P2 + D) / I3C(n)
		End If
		Exit Sub
		
ErrHandler: 
		' A cancellation exits quietly. Any other error is shown to the user, and the project is
		' saved before the routine exits.
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			Exit Sub
		Else
			MsgBox(ErrorToString(Err.Number))
			SaveProject()
			Exit Sub
		End If
	End Sub
End Module
