' Handles the point-load entry rows of the load form. Changing the load count shows or hides rows
' 2–10 and refills each visible row from module-level arrays indexed 1 to 10. Row controls are
' numbered from 0, so control k always belongs to load k+1. Each start-point box parses its own
' index from its control name. TextChanged checks the typed value and stores it in StartPoint, and
' Validating then checks the load's extent against TotalLength, which TextChanged recomputes. All
' three handlers with error traps show the error, then call SaveProject, except for one error text
' that exits quietly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Xml.XPath
Partial Public Class FormPointload
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

#End Region 
	
	''' <summary>
	''' Runs when focus leaves the load-count box. Row 1 (control 0) is never changed here. Only
	''' rows 2–10 are shown, refilled or cleared.
	''' </summary>
	Private Sub txtnoofload_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtnoofload.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo errorcode
        Dim i As Short
        Dim j As Integer
        ' A count of 1 hides rows 2–10 only when ExistingProject is 1, and it leaves their stored
        ' values alone. With any other ExistingProject value nothing changes. A blank, zero or
        ' negative count matches none of the branches.
        If Val(txtnoofload.Text) = 1 And ExistingProject = 1 Then
            For i = 2 To 10
                ibiload(i - 1).Visible = False
                txtloadvalue(i - 1).Visible = False
                txtxcoordinate(i - 1).Visible = False
                txtLoadClassification(i - 1).Visible = False
                txtloadwidth(i - 1).Visible = False
                txtloadlength(i - 1).Visible = False
                txtstartpoint(i - 1).Visible = False
                txtendpoint(i - 1).Visible = False
                txtanalpos(i - 1).Visible = False
                txtlineloadwidth(i - 1).Visible = False
                cmbLoadType(i - 1).Visible = False
                cmbWheel(i - 1).Visible = False
                txtWheelLength(i - 1).Visible = False
                txtWheelWidth(i - 1).Visible = False
            Next i
        ElseIf Val(txtnoofload.Text) > 1 And Val(txtnoofload.Text) <= 10 Then 'if there is more than 1 point load display text boxes and assign labels to textboxes (Otherwise hide everything)
            ' The loop just finds i equal to the count. A fractional count such as 3.5 passes the
            ' range test but matches no i, so the rows stay as they were.
            For i = 2 To 10
                If Val(txtnoofload.Text) = i Then
                    ' Load j uses control j-1. For a count of 3, loads 2 and 3 are filled through
                    ' controls 1 and 2.
                    For j = 2 To i 'for up to ten point loads, enable information relevant to the load type
                        cmbLoadType(j - 1).Visible = True
                        ' A combo with no selection (-1) is forced to index 0. The type tests
                        ' below therefore always see 0, 1 or 2.
                        If cmbLoadType(j - 1).SelectedIndex <= 0 Then
                            cmbLoadType(j - 1).SelectedIndex = 0
                        End If
                        ibiload(j - 1).Visible = True
                        txtloadvalue(j - 1).Visible = True
                        ' Stored numbers are shown only when positive. A zero, which is also what
                        ' the reset loop below stores, shows as an empty box.
                        If PointLoadValue(j) > 0 Then
                            txtloadvalue(j - 1).Text = PointLoadValue(j)
                        Else
                            txtloadvalue(j - 1).Text = ""
                        End If


                        ' Load type index 1 swaps the coordinate box for the wheel combo. Wheel(j)
                        ' True selects wheel index 0, which the wheel width and length tests
                        ' further down rely on.
                        If cmbLoadType(j - 1).SelectedIndex = 1 Then
                            txtxcoordinate(j - 1).Visible = False
                            cmbWheel(j - 1).Visible = True
                            If Wheel(j) Then
                                cmbWheel(j - 1).SelectedIndex = 0
                            Else
                                cmbWheel(j - 1).SelectedIndex = 1
                            End If
                        Else
                            txtxcoordinate(j - 1).Visible = True
                            ' This tests the coordinate itself, so a stored xcoordinate(j) is shown
                            ' even when the load value is 0.
                            If xcoordinate(j) > 0 Then
                                txtxcoordinate(j - 1).Text = xcoordinate(j)
                            Else
                                txtxcoordinate(j - 1).Text = ""
                            End If
                            cmbWheel(j - 1).Visible = False
                        End If


                        txtLoadClassification(j - 1).Visible = True
                        ' The class text is copied with no positive test, so an empty LoadClass
                        ' gives an empty box.
                        txtLoadClassification(j - 1).Text = LoadClass(j)

                        ' Type index 2 hides both the width box and the length box. Instead it
                        ' shows the line-load width box further down.
                        If cmbLoadType(j - 1).SelectedIndex = 2 Then
                            txtloadwidth(j - 1).Visible = False
                        Else
                            txtloadwidth(j - 1).Visible = True
                            If LoadWidth(j) > 0 Then
                                txtloadwidth(j - 1).Text = LoadWidth(j)
                            Else
                                txtloadwidth(j - 1).Text = ""
                            End If
                        End If

                        If cmbLoadType(j - 1).SelectedIndex = 2 Then
                            txtloadlength(j - 1).Visible = False
                        Else
                            txtloadlength(j - 1).Visible = True
                            If LoadLength(j) > 0 Then
                                txtloadlength(j - 1).Text = LoadLength(j)
                            Else
                                txtloadlength(j - 1).Text = ""
                            End If
                        End If

                        If cmbLoadType(j - 1).SelectedIndex = 1 Then 'only moving load has start point and end point and analysis position
                            txtstartpoint(j - 1).Visible = True
                            If StartPoint(j) > 0 Then
                                txtstartpoint(j - 1).Text = StartPoint(j)
                            Else
                                txtstartpoint(j - 1).Text = ""
                            End If
                        Else
                            txtstartpoint(j - 1).Visible = False
                        End If

                        If cmbLoadType(j - 1).SelectedIndex = 1 Then
                            txtendpoint(j - 1).Visible = True
                            If EndPoint(j) > 0 Then
                                txtendpoint(j - 1).Text = EndPoint(j)
                            Else
                                txtendpoint(j - 1).Text = ""
                            End If
                        Else
                            txtendpoint(j - 1).Visible = False
                        End If

                        If cmbLoadType(j - 1).SelectedIndex = 1 Then
                            txtanalpos(j - 1).Visible = True
                            If MovLdAnalPos(j) > 0 Then
                                txtanalpos(j - 1).Text = MovLdAnalPos(j)
                            Else
                                txtanalpos(j - 1).Text = ""
                            End If
                        Else
                            txtanalpos(j - 1).Visible = False
                        End If


                        ' Both conditions must hold. The wheel index was set just above from
                        ' Wheel(j), so these boxes appear only for type 1 with Wheel(j) True.
                        If cmbLoadType(j - 1).SelectedIndex = 1 And cmbWheel(j - 1).SelectedIndex = 0 Then
                            txtWheelWidth(j - 1).Visible = True
                            If WheelWidth(j) > 0 Then
                                txtWheelWidth(j - 1).Text = WheelWidth(j)
                            Else
                                txtWheelWidth(j - 1).Text = ""
                            End If
                        Else
                            txtWheelWidth(j - 1).Visible = False
                        End If

                        If cmbLoadType(j - 1).SelectedIndex = 1 And cmbWheel(j - 1).SelectedIndex = 0 Then
                            txtWheelLength(j - 1).Visible = True
                            If WheelLength(j) > 0 Then
                                txtWheelLength(j - 1).Text = WheelLength(j)
                            Else
                                txtWheelLength(j - 1).Text = ""
                            End If
                        Else
                            txtWheelLength(j - 1).Visible = False
                        End If

                        If cmbLoadType(j - 1).SelectedIndex = 2 Then
                            txtlineloadwidth(j - 1).Visible = True
                            If LineLoadWidth(j) > 0 Then
                                txtlineloadwidth(j - 1).Text = LineLoadWidth(j)
                            Else
                                txtlineloadwidth(j - 1).Text = ""
                            End If
                        Else
                            txtlineloadwidth(j - 1).Visible = False
                        End If
                    Next j
                    ' Rows above the count are hidden and their stored data zeroed. For example, a
                    ' count of 3 clears loads 4–10 (controls 3–9). Some boxes are only hidden, not
                    ' emptied, but they are refilled from the zeroed arrays when shown again, so
                    ' they come back blank.
                    For j = i + 1 To 10
                        ibiload(j - 1).Visible = False
                        txtloadvalue(j - 1).Visible = False
                        PointLoadValue(j) = 0
                        txtxcoordinate(j - 1).Visible = False
                        xcoordinate(j) = 0
                        txtloadwidth(j - 1).Visible = False
                        LoadWidth(j) = 0
                        txtLoadClassification(j - 1).Visible = False
                        LoadClass(j) = ""
                        txtloadlength(j - 1).Visible = False
                        LoadLength(j) = 0
                        LoadArea(j) = 0
                        txtstartpoint(j - 1).Visible = False
                        StartPoint(j) = 0
                        txtendpoint(j - 1).Visible = False
                        txtendpoint(j - 1).Text = ""
                        EndPoint(j) = 0
                        txtanalpos(j - 1).Visible = False
                        txtanalpos(j - 1).Text = ""
                        MovLdAnalPos(j) = 0
                        txtWheelWidth(j - 1).Visible = False
                        txtWheelWidth(j - 1).Text = ""
                        WheelWidth(j) = 0
                        txtWheelLength(j - 1).Visible = False
                        txtWheelLength(j - 1).Text = ""
                        WheelLength(j) = 0
                        txtlineloadwidth(j - 1).Visible = False
                        LineLoadWidth(j) = 0
                        Linearea(j) = 0
                        cmbLoadType(j - 1).Visible = False
                        cmbWheel(j - 1).Visible = False
                        PointLoad(j) = False
                        LineLoad(j) = False
                        StaticLoad(j) = False
                        MovingLoad(j) = False
                    Next j
                End If
            Next i
        ElseIf Val(txtnoofload.Text) > 10 Then 'cannot have more than ten point loads
            ' A count over 10 empties the box and returns focus to it. Cancel is not set, so the
            ' validation itself does not block leaving.
            MsgBox("No of load must be between 1 and 10", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            txtnoofload.Text = ""
            txtnoofload.Focus()
        End If

        ' Skips the error block but still passes through EventExitSub, so the Cancel value is
        ' always written back.
        GoTo EventExitSub

errorcode: 
        ' One specific error text exits without any message. Every other error shows its text and
        ' a second message, then saves the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            GoTo EventExitSub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
EventExitSub: 
        ' Cancel is never changed in this handler, so the event's original value is passed back
        ' unchanged.
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub txtstartpoint_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtstartpoint_9.TextChanged, _txtstartpoint_8.TextChanged, _txtstartpoint_7.TextChanged, _txtstartpoint_6.TextChanged, _txtstartpoint_5.TextChanged, _txtstartpoint_4.TextChanged, _txtstartpoint_3.TextChanged, _txtstartpoint_2.TextChanged, _txtstartpoint_1.TextChanged, _txtstartpoint_0.TextChanged
		Dim prefix As String = "_txtstartpoint_"
		' The index is the numeric suffix after the prefix. For example, "_txtstartpoint_7" gives
		' 7, which is stored in StartPoint(8).
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
        On Error GoTo errorcode

        ' Any edit hides the drawing picture.
        picDraw.Visible = False
        If Len(txtstartpoint(Index).Text) > 0 Then
            ' A lone minus sign gets its own message, typically when a minus is the first key
            ' typed. Other non-numbers fall to the IsNumeric test.
            If txtstartpoint(Index).Text = "-" Then
                MsgBox("Start Point must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtstartpoint(Index).Text = ""
                txtstartpoint(Index).Focus()
            ElseIf Not IsNumeric(txtstartpoint(Index).Text) Then
                MsgBox("Start Point must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtstartpoint(Index).Text = ""
                txtstartpoint(Index).Focus()
            Else
                Dim i As Short
                ' TotalLength is a shared field rebuilt here from the span lengths, and the
                ' Validating handler below reads it. For spans of 4.5 and 3, TotalLength is 7.5,
                ' so an entry of 7.6 is rejected and 7.5 is accepted.
                TotalLength = 0
                For i = 1 To NoofSpans
                    TotalLength = TotalLength + SpanLength(i)
                Next i
                ' With Option Strict Off, the text is converted to a number for this comparison.
                ' The IsNumeric test above ensures that conversion succeeds.
                If txtstartpoint(Index).Text > TotalLength + 0.00001 Then
                    MsgBox("Load location outside the slab system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtstartpoint(Index).Text = ""
                    txtstartpoint(Index).Focus()
                Else
                    ' Negative numbers such as "-2" pass IsNumeric and reach this point. They are
                    ' caught on the next line and stored as 0.
                    StartPoint(Index + 1) = CSng(txtstartpoint(Index).Text)
                    If StartPoint(Index + 1) < 0 Then
                        MsgBox("Load location must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                        txtstartpoint(Index).Text = ""
                        txtstartpoint(Index).Focus()
                        StartPoint(Index + 1) = 0
                    ElseIf StartPoint(Index + 1) >= -0.000001 Then
                        StartPoint(Index + 1) = CSng(txtstartpoint(Index).Text)
                    End If
                End If
            End If
        Else
            ' An empty box stores 0. Clearing the text from another handler therefore also resets
            ' StartPoint.
            StartPoint(Index + 1) = 0
        End If


        Exit Sub

errorcode: 
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
	End Sub
	
	''' <summary>
	''' A click only hides the drawing picture. The parsed index plays no part here.
	''' </summary>
	Private Sub txtstartpoint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtstartpoint_9.Click, _txtstartpoint_8.Click, _txtstartpoint_7.Click, _txtstartpoint_6.Click, _txtstartpoint_5.Click, _txtstartpoint_4.Click, _txtstartpoint_3.Click, _txtstartpoint_2.Click, _txtstartpoint_1.Click, _txtstartpoint_0.Click
        Dim prefix As String = "_txtstartpoint_"
        Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))

        picDraw.Visible = False
	End Sub
	
	
	''' <summary>
	''' Shows the start/end picture while focus is inside any start-point box. The Leave handler
	''' hides it again.
	''' </summary>
	Private Sub txtstartpoint_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtstartpoint_9.Enter, _txtstartpoint_8.Enter, _txtstartpoint_7.Enter, _txtstartpoint_6.Enter, _txtstartpoint_5.Enter, _txtstartpoint_4.Enter, _txtstartpoint_3.Enter, _txtstartpoint_2.Enter, _txtstartpoint_1.Enter, _txtstartpoint_0.Enter
		Dim prefix As String = "_txtstartpoint_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		
		PicStartEnd.Visible = True
	End Sub
	
	''' <summary>
	''' Enter (13) is turned into a Tab so focus moves to the next control. The key is then zeroed
	''' and marked handled so no character is inserted. All other keys pass through unchanged.
	''' </summary>
	Private Sub txtstartpoint_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtstartpoint_9.KeyPress, _txtstartpoint_8.KeyPress, _txtstartpoint_7.KeyPress, _txtstartpoint_6.KeyPress, _txtstartpoint_5.KeyPress, _txtstartpoint_4.KeyPress, _txtstartpoint_3.KeyPress, _txtstartpoint_2.KeyPress, _txtstartpoint_1.KeyPress, _txtstartpoint_0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim prefix As String = "_txtstartpoint_"
        Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	
	Private Sub txtstartpoint_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtstartpoint_9.Leave, _txtstartpoint_8.Leave, _txtstartpoint_7.Leave, _txtstartpoint_6.Leave, _txtstartpoint_5.Leave, _txtstartpoint_4.Leave, _txtstartpoint_3.Leave, _txtstartpoint_2.Leave, _txtstartpoint_1.Leave, _txtstartpoint_0.Leave
		Dim prefix As String = "_txtstartpoint_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
		
		PicStartEnd.Visible = False
	End Sub
	
	''' <summary>
	''' Runs when focus leaves a start-point box. It relies on TotalLength as last computed by
	''' TextChanged.
	''' </summary>
	Private Sub txtstartpoint_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtstartpoint_9.Validating, _txtstartpoint_8.Validating, _txtstartpoint_7.Validating, _txtstartpoint_6.Validating, _txtstartpoint_5.Validating, _txtstartpoint_4.Validating, _txtstartpoint_3.Validating, _txtstartpoint_2.Validating, _txtstartpoint_1.Validating, _txtstartpoint_0.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim prefix As String = "_txtstartpoint_"
		Dim Index As Short = CInt(eventSender.name.substring(prefix.Length, eventSender.name.length - prefix.Length))
        On Error GoTo errorcode
		
		If Len(txtstartpoint(Index).Text) > 0 Then
			' The extent checks run only when a width is entered and the width box is visible,
			' which means load type is not 2.
			If Len(txtstartpoint(Index).Text)  > 0 And Len(txtloadwidth(Index).Text)  > 0 And  txtloadwidth(Index).Visible = True Then
				' The load's half-width must stay inside 0 to TotalLength. For example, start 1.0
				' with width 3 gives 1.0 − 1.5 = −0.5, which is rejected.
				If Val(txtstartpoint(Index).Text)  - Val(txtloadwidth(Index).Text)  / 2 < 0 Or Val(txtstartpoint(Index).Text)  + Val(txtloadwidth(Index).Text)  / 2 > TotalLength + .001 Then
					MsgBox("Load outside of span system", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					Cancel = True
					' Clearing the text raises TextChanged, which resets StartPoint for this load
					' to 0.
					txtstartpoint(Index).Text = ""
					txtstartpoint(Index).Focus()
				ElseIf Val(txtstartpoint(Index).Text)  - Val(txtloadwidth(Index).Text) / 2 - SlabDepth(1) < 0 Or Val(txtstartpoint(Index).Text)  + Val(txtloadwidth(Index).Text)  / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001 Or Wheel(Index + 1) = True And (Val(txtstartpoint(Index).Text)  - Val(txtloadlength(Index).Text)  / 2 - SlabDepth(1) < 0) Or Wheel(Index + 1) = True And (Val(txtstartpoint(Index).Text)  + Val(txtloadlength(Index).Text)  / 2 + SlabDepth(NoofSpans) > TotalLength + 0.001) Then 
					MsgBox("Load too close to slab edge", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					Cancel = True
					txtstartpoint(Index).Text = ""
					txtstartpoint(Index).Focus()
				End If
			End If
			' This test runs even after an extent failure. By then the start box is empty and
			' reads as 0, so any positive end point passes.
			If Len(txtendpoint(Index).Text) > 0 Then
				' Equal points are rejected too. For example, start 5 with end 5 fails.
				If Val(txtendpoint(Index).Text) <= Val(txtstartpoint(Index).Text) Then 
					MsgBox("Start point is higher than end point", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
					Cancel = True
					txtstartpoint(Index).Text = ""
					txtstartpoint(Index).Focus()
				End If
			End If
		End If

		GoTo EventExitSub
		
errorcode: 
		If ErrorToString(Err.Number) = "Cancel was selected." Then
			GoTo EventExitSub
		Else 
			MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
		End If
EventExitSub: 
		' When Cancel is True, focus is held in the box until a valid value is entered.
		eventArgs.Cancel = Cancel
	End Sub
End Class
